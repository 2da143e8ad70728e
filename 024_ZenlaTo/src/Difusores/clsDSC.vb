Imports ZenlaTo.Difusores.datos
Imports System.Math

Namespace Difusores
''' <summary>
''' Linear slot diffusers DSC, straight, 1 to 3 slots. The calculation is that of clsDSCCURV
''' (DSCservices on the DSC coefficients, per 1000 mm of length) without the radius part of the
''' code. FCS picks the plain rows (NO) or the plaster-frame rows (SI, clsDSCPLASTER).
''' </summary>
Public Class clsDSC
    Inherits clsBaseDif
    Implements IDSC

    ''' <summary>
    ''' unDSC hands each candidate row and its coefficient row to this object's calculoDSC.
    ''' </summary>
    Protected dscService As DSCservices
    Protected dtPatron As DataTable
    Protected Coef As New DataSet
    ''' <summary>
    ''' "NO" selects the plain rows in both the pattern and the coefficient tables. clsDSCPLASTER
    ''' sets "SI" in its constructor, after this default.
    ''' </summary>
    Protected miFCS As String = "NO"
    ''' <summary>
    ''' Set only through clsDSCP.Radio; otherwise it stays 0. It is written to column R of every
    ''' model.
    ''' </summary>
    Protected miRadio As Integer

    Public Sub New()
        MyBase.New
        dscService = New DSCservices
        SLdata = New clsSacaDatosDifusores("DSC")
        ' The model and coefficient sets come from the same DSC data source. Only their second
        ' tables are searched.
        Difusores = SLdata.sacaDatos("MOD")
        Coef = SLdata.sacaDatos("COE")
        iniLimites()
    End Sub

    Public Overrides Sub misModelos()
        ' adaptaTable must run first, because it adds R and the code-part columns that nuevalinea
        ' writes.
        adaptaTable()
        creaPatron()
        llenaTIPOs()
    End Sub

    Private Sub creaPatron()
        dtPatron = New DataTable
        dtPatron.TableName = "PATRON"
        dtPatron.Columns.Add("TIPO", GetType(String))
        dtPatron.Columns.Add("AIRE", GetType(String))
        dtPatron.Columns.Add("RANURAS", GetType(Integer))
        dtPatron.Columns.Add("LAMAS", GetType(String))
        dtPatron.AcceptChanges()

        ' A slot count of 0 takes every pattern with fewer than 4 slots.
        Dim texto As String = String.Format("TIPO = 'DSC' AND FCS='{0}' AND AIRE = '{1}' AND LAMAS = '{2}' {3}",
                                miFCS, miAire, miLama, If(miRanura <> 0, String.Format("AND RANURAS = {0} ", miRanura), "AND RANURAS < 4 "))
        ' With miFCS "NO", miAire "Z" and miRanura 2, the filter ends in AND RANURAS = 2. With
        ' miRanura 0 it ends in AND RANURAS < 4.
        For Each linea As DataRow In Difusores.Tables(1).Select(texto)
            dtPatron.ImportRow(linea)
        Next
    End Sub

    Private Sub llenaTIPOs()
        ' The counter is reset on every search, so miConteo counts only the models of this call.
        miConteo = 0
        listDifusores.Clear()
        For Each rpatron As DataRow In dtPatron.Rows
            unDSC(rpatron)
        Next
    End Sub

    Private Sub unDSC(linea As DataRow)
        Dim newLin As DataRow = nuevalinea(dtModelos)
        newLin("TIPO") = linea("TIPO")
        newLin("LAMAS") = linea("LAMAS")
        newLin("RANURAS") = linea("RANURAS")
        ' The execution part of the code is this pattern's slot count, replacing the one typed in
        ' _xCodigo.
        newLin("xEjecucion") = linea("RANURAS")

        Dim miCoe As DataRow = buscaCoe(newLin)
        ' A pattern with no matching coefficient row, or with more than one, is left out.
        If miCoe Is Nothing Then Exit Sub

        For Conteo As Integer = 1 To 4
            ' The row is recalculated in place four times. The last argument is true only for
            ' plaster-frame rows.
            dscService.calculoDSC(newLin, miCoe, miFCS = "SI")
        Next

        ' Validation uses the length-based limits of lineaValidaLineal instead of the shared
        ' check.
        If lineaValidaLineal(newLin) Then
            newLin("CODIGO") = CreaCodigo(newLin)
            newLin("TEXTO") = Descripcion(newLin("CODIGO"))
            newLin("DC_TEXTO") = SacaTextoDC(newLin)
            dtModelos.Rows.Add(newLin)
            miConteo += 1
            RowToObject(newLin)
        End If
    End Sub

    Private Function nuevalinea(ByRef dtModelos As DataTable) As DataRow
        Dim lin As DataRow = addLin(dtModelos)
        lin("TIPO") = ""
        ' An empty air choice becomes supply air "Z".
        lin("AIRE") = If(miAire = "", "Z", miAire)
        ' L is the length. lineaValidaLineal scales the flow range with it.
        lin("L") = miLargo
        lin("R") = miRadio
        lin("COMPUERTA") = miCompuerta
        lin("LAMAS") = miLama
        lin("RANURAS") = 0
        lin("TEMPERATURA") = If(String.IsNullOrEmpty(miTemperatura), "", miTemperatura)
        lin("VZU") = miVzu
        lin("LWA") = miLwa
        lin("APT") = miAPT
        lin("X") = miX
        lin("Y") = miY
        lin("VMAX") = miVMAX
        lin("ATOH") = miATOH
        lin("ATOK") = miATOK
        lin("XKR") = miXKR
        lin("YH") = miYH
        lin("I") = miI
        lin("TV") = miTV
        lin("PRECIO") = 0
        lin("PG") = ""
        ' _xCodigo holds 12 dash-separated parts (the code of clsDSCCURV without the radius).
        Dim partirCodigo As String() = _xCodigo.Split("-")
        ' A code with fewer than 12 parts throws here. unDSC catches nothing, so the error reaches
        ' the caller of misModelos.
        lin("xTipo") = partirCodigo(0)
        lin("xEjecucion") = partirCodigo(1)
        lin("xAire") = partirCodigo(2)
        lin("xMarcoPerfil") = partirCodigo(3)
        lin("xMarcoSuperficie") = partirCodigo(4)
        lin("xLamasColor") = partirCodigo(5)
        lin("xLamasPosicion") = partirCodigo(6)
        lin("xEjecucionTipo") = partirCodigo(7)
        lin("xLongitud") = partirCodigo(8)
        lin("xMontaje") = partirCodigo(9)
        lin("xPiezaExtremo") = partirCodigo(10)
        lin("xPiezaCiega") = partirCodigo(11)
        Return lin
    End Function

    Private Function buscaCoe(linACT As DataRow) As DataRow
        Dim texto As String = String.Format("TIPO ='DSC' AND FCS='{0}' AND AIRE ='{1}' AND RANURAS={2} AND LAMAS = '{3}'",
                                            miFCS, linACT("AIRE"), linACT("RANURAS"), linACT("LAMAS"))
        Dim filas As DataRow() = Coef.Tables(1).Select(texto)
        ' Only a single match is used; none or several give Nothing.
        Return If(filas.Length = 1, filas(0), Nothing)
    End Function

    ''' <summary>
    ''' As clsDSCCURV: 20 to 600 m³/h per metre, never below 10. Also stored in VZULim.
    ''' </summary>
    Public ReadOnly Property VZULimDsc(L As Integer) As Integer() Implements IDSC.VZULimDsc
        Get
            ' Example: L 1000 gives 20 and 600. L 300 gives 6 and 180, and the 6 is raised to 10.
            ' Math.Round rounds halves to even, so L 25 gives 0.5, then 0, then 10.
            Dim Vzu1 As Integer = Round(((20 * L) / 1000))
            Dim Vzu2 As Integer = Round(((600 * L) / 1000))
            Vzu1 = If(Vzu1 < 10, 10, Vzu1)
            Vzu2 = If(Vzu2 < 10, 10, Vzu2)
            Dim Vzu As Integer() = {Vzu1, Vzu2}
            ' Reading this property also replaces VZULim with the result.
            VZULim = Vzu
            Return Vzu
        End Get
    End Property

    Private Sub iniLimites()
        ' Each pair is a lower and an upper bound. VZULim is not set here; it comes from
        ' VZULimDsc, and lineaValidaLineal works out its own flow range.
        AptLim = {0, 300}
        LwaLim = {0, 66}
        XLim = {0.5, 10}
        YLim = {0.5, 3}
        VmaxLim = {0.1, 1}
        AthLim = {4, 8}
        AtkLim = {4, 8}
        XkrLim = {1, 10}
        YhLim = {0, 0}
        ILim = {0, 35}
        TvLim = {0, 0.5}
    End Sub

    ''' <summary>
    ''' The flow range grows with length and slots (20 to 200 m³/h per metre and slot); the other
    ''' fields use the limits of iniLimites, a zero field passes. VMIT is half of VMAX.
    ''' </summary>
    Private Function lineaValidaLineal(linACT As DataRow) As Boolean
        ' Nonzero pressures below 10 and noise levels below 15 are raised to those values before
        ' the checks, so such small results do not reject the row.
        If linACT("APT") > 0 And linACT("APT") < 10 Then linACT("APT") = 10
        If linACT("LWA") > 0 And linACT("LWA") < 15 Then linACT("LWA") = 15

        ' The flow range is 20 to 200 times the length in metres times the slot count. Example: L
        ' 1000 with RANURAS 2 gives 40 to 400, and L 500 with one slot gives 10 to 100.
        Dim LimVzu As Integer() = {Round((20 * linACT("L") * linACT("RANURAS")) / 1000), Round((200 * linACT("L") * linACT("RANURAS")) / 1000)}
        ' Each check lets a zero through as unknown. A zero never meets the nonzero-and-below
        ' test, and it is never above a positive upper bound.
        If (linACT("VZU") <> 0 AndAlso linACT("VZU") < LimVzu(0)) Or linACT("VZU") > LimVzu(1) Then Return False
        If (linACT("APT") <> 0 AndAlso linACT("APT") < AptLim(0)) Or linACT("APT") > AptLim(1) Then Return False
        If (linACT("LWA") <> 0 AndAlso linACT("LWA") < LwaLim(0)) Or linACT("LWA") > LwaLim(1) Then Return False
        If linACT("X") <> 0 AndAlso (linACT("X") < XLim(0) Or linACT("X") > XLim(1)) Then Return False
        If linACT("VMAX") <> 0 AndAlso (linACT("VMAX") < VmaxLim(0) Or linACT("VMAX") > VmaxLim(1)) Then Return False
        If (linACT("ATOH") <> 0 AndAlso linACT("ATOH") < AthLim(0)) Or linACT("ATOH") > AthLim(1) Then Return False
        If (linACT("ATOK") <> 0 AndAlso linACT("ATOK") < AtkLim(0)) Or linACT("ATOK") > AtkLim(1) Then Return False
        If (linACT("XKR") <> 0 AndAlso linACT("XKR") < XkrLim(0)) Or linACT("XKR") > XkrLim(1) Then Return False
        If (linACT("I") <> 0 AndAlso linACT("I") < ILim(0)) Or linACT("I") > ILim(1) Then Return False
        If (linACT("TV") <> 0 AndAlso linACT("TV") < TvLim(0)) Or linACT("TV") > TvLim(1) Then Return False

        ' VMIT is written only for valid rows. For example, VMAX 0.8 gives 0.4, and with no
        ' velocity it is 0.
        linACT("VMIT") = If(CDbl(linACT("VMAX")) > 0, CDbl(linACT("VMAX")) * 0.5, 0)
        Return True
    End Function

    Private Sub adaptaTable()
        ' R holds the radius. The other twelve columns take the code parts that nuevalinea writes
        ' and CreaCodigo joins.
        dtModelos.Columns.Add("R", GetType(Integer))
        dtModelos.Columns.Add("xTipo", GetType(String))
        dtModelos.Columns.Add("xEjecucion", GetType(String))
        dtModelos.Columns.Add("xAire", GetType(String))
        dtModelos.Columns.Add("xMarcoPerfil", GetType(String))
        dtModelos.Columns.Add("xMarcoSuperficie", GetType(String))
        dtModelos.Columns.Add("xLamasColor", GetType(String))
        dtModelos.Columns.Add("xLamasPosicion", GetType(String))
        dtModelos.Columns.Add("xEjecucionTipo", GetType(String))
        dtModelos.Columns.Add("xLongitud", GetType(String))
        dtModelos.Columns.Add("xMontaje", GetType(String))
        dtModelos.Columns.Add("xPiezaExtremo", GetType(String))
        dtModelos.Columns.Add("xPiezaCiega", GetType(String))
        dtModelos.AcceptChanges()
    End Sub

    Protected Overrides Function CreaCodigo(ByVal l As DataRow) As String
        ' The length part is padded to five digits with zeros, so "1200" becomes "01200".
        ' Descripcion parses it back to 1200 for the text.
        Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", l("xTipo"), l("xEjecucion"), l("xAire"), l("xMarcoPerfil"), l("xMarcoSuperficie"),
               l("xLamasColor"), l("xLamasPosicion"), l("xEjecucionTipo"), l("xLongitud").ToString.Trim.PadLeft(5, "0"), l("xMontaje"), l("xPiezaExtremo"), l("xPiezaCiega"))
    End Function

    Public Overrides Function Descripcion(ByVal codigo As String) As String
        Dim r As String() = codigo.Split("-")
        ' The length text is a template whose [L] is replaced by the length as an integer, so a
        ' length part that is not an integer throws.
        Return String.Format("{0} | {1} | {2} | {3} | {4} | {5} | {6} | {7} | {8} | {9} | {10} | {11} ", busTexto("TIPO", r(0)), busTexto("EJECUCION", r(1)), busTexto("AIRE", r(2)), busTexto("MARCOPERFIL", r(3)), busTexto("MARCOSUPERFICIE", r(4)),
                             busTexto("LAMASCOLOR", r(5)), busTexto("LAMASPOSICION", r(6)), busTexto("EJECUCIONTIPO", r(7)), busTexto("LONGITUD", "--").Replace("[L]", Integer.Parse(r(8)).ToString), busTexto("MONTAJE", r(9)), busTexto("PIEZAEXTREMO", r(10)), busTexto("PIEZACIEGA", r(11)))
    End Function

    Protected Overrides Function SacaTextoDC(ByVal l As DataRow) As String
        ' The damper and temperature values serve as keys for the extra text.
        Return String.Format("{0} | {1}", busTexto("DC_COMPUERTA", l("COMPUERTA")), busTexto("DC_TEMPERATURA", l("TEMPERATURA")))
    End Function
End Class
End Namespace
