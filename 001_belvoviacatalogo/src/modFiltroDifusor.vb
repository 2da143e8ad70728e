Imports belvovia.controles
Imports ZenlaTo.Difusores

''' <summary>
''' The diffuser of a filter unit (frmFKF, frmFKU, frmFKW): the models of the family DQJ, PIL or DAV
''' for the unit's flow, in the unit's size or a smaller one (as frmDQJ, frmPIL and frmDAV ask their
''' calculators), and the chosen model written into the unit's row.
''' </summary>
Module modFiltroDifusor

    Public Function CalculaDifusor(familia As String, unidad As DataRow, opcion As String, idioma As String) As DataTable
        Dim iModel As clsBaseDif
        Select Case familia
            Case "DQJ"
                iModel = New clsDQJ
                iModel.TIPO = $"DQJ-Q-{opcion}"
                iModel.Lama = "A"
                iModel.Techo = "SI"
                iModel.NuevoCodigo = $"DQJ-Q-{opcion}-Z-310-SB-9010-000-PS-L9010-A-SM-A0"
            Case "PIL"
                iModel = New clsPIL
                iModel.TIPO = "PIL"
                iModel.Caudal = opcion
                iModel.NuevoCodigo = $"PIL-{opcion}-QV-Z-000-SB-9010-000-VM-B0-R0"
            Case Else
                iModel = New clsDAV
                iModel.TIPO = "DAV-Q"
                iModel.Temperatura = "F"
                iModel.NuevoCodigo = "DAV-Q-Z-000-SB-9010-000-VM-B0"
        End Select
        iModel.Idioma = idioma
        iModel.NW = CInt(unidad("NW"))
        iModel.NWx = 1
        iModel.Aire = "Z"
        iModel.Compuerta = "100"
        iModel.VZU = CInt(unidad("VZU"))
        iModel.misModelos()
        Return iModel.getModelos
    End Function

    ''' <summary>
    ''' The diffuser row chosen (Nothing: none) becomes the unit's diffuser: its code, text, pressure
    ''' drop and noise, and the unit's total pressure drop.
    ''' </summary>
    Public Sub PonDifusor(unidad As DataRow, difusor As DataRow)
        unidad("CODIGO_DIFUSOR") = If(difusor Is Nothing, "", difusor("CODIGO"))
        unidad("TEXTO_DIFUSOR") = If(difusor Is Nothing, "", difusor("TEXTO"))
        unidad("APTDIFUSOR") = If(difusor Is Nothing, 0, difusor("APT"))
        unidad("LWADIFUSOR") = If(difusor Is Nothing, 0, difusor("LWA"))
        unidad("APTTOTAL") = unidad("APT") + unidad("APTDIFUSOR")
    End Sub

    Public Sub PasaDifusor(unidad As DataRow, l As PeldaLix.Filtros.FiltroDTO)
        l.CODIGO_DIFUSOR = unidad("CODIGO_DIFUSOR").ToString
        l.TEXTO_DIFUSOR = unidad("TEXTO_DIFUSOR").ToString
        l.APTDIFUSOR = CInt(unidad("APTDIFUSOR"))
        l.LWADIFUSOR = CInt(unidad("LWADIFUSOR"))
        l.APTTOTAL = CInt(unidad("APTTOTAL"))
    End Sub

    Public Sub EstiloDifusor(df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo()
        Dim miCol As controles.miCol
        miCol = New controles.miCol(df, "NW", "NW", 30, True, controles.alin.dcha, "", True, True, Nothing, "", False)
        miCol = New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.izq, "[Pa]", True, False, Nothing, "", False)
        miCol = New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.izq, "[dB(A)]", True, False, Nothing, "", False)
        df.reCol(df.Width - 4)
    End Sub
End Module

''' <summary>
''' The diffuser part of a filter screen, joined to that screen's controls by their names. The three
''' families share one place on the screen: the button of the family in front opens its panel with
''' the models for the chosen unit; pressed again with no diffuser chosen it hands over to the next
''' family (PIL, DQJ, DAV); with a diffuser chosen it takes the diffuser out of the unit. After each
''' change the screen's own refresh runs (its active line and totals).
''' </summary>
Public Class DifusorFiltro
    Private Shared ReadOnly familias() As String = {"PIL", "DQJ", "DAV"}
    Private ReadOnly frm As controles.frmBaseA
    Private ReadOnly unidad As Func(Of DataRow)
    Private ReadOnly cambia As Action
    Private cargando As Boolean

    Public Sub New(f As controles.frmBaseA, unidad As Func(Of DataRow), cambia As Action)
        frm = f
        Me.unidad = unidad
        Me.cambia = cambia
        For Each fam In familias
            AddHandler CType(Ctl("btnF" & fam), Button).Click, AddressOf btnFDif_Click
            AddHandler CType(Ctl("btnCalculo" & fam), Button).Click, Sub(s, e) If unidad() IsNot Nothing Then Calcula(Array.IndexOf(familias, fam))
            AddHandler CType(Ctl("dg" & fam), DataGridView).CurrentCellChanged, AddressOf dgDif_CurrentCellChanged
        Next
        frmBaseA.IniCombo(CType(Ctl("cmbCaudalPIL"), ComboBox), "N G")
        frmBaseA.IniCombo(CType(Ctl("cmbLamasDQJ"), ComboBox), "SR SQ")
    End Sub

    Private Function Ctl(nombre As String) As Object
        Return frm.Controls.Find(nombre, True)(0)
    End Function

    Public Sub Oculta()
        For Each fam In familias : Ctl($"pnF{fam}calculo").Visible = False : Next
    End Sub

    Private Sub btnFDif_Click(sender As Object, e As EventArgs)
        If unidad() Is Nothing Then Exit Sub
        Dim i As Integer = Array.IndexOf(familias, CType(sender, Button).Name.Substring(4))
        If unidad()("CODIGO_DIFUSOR") <> "" Then
            PonDifusor(unidad(), Nothing)
            CType(Ctl("dg" & familias(i)), DataGridView).CurrentCell = Nothing
            cambia()
            Exit Sub
        End If
        If Ctl($"pnF{familias(i)}calculo").Visible Then
            Ctl($"pnF{familias(i)}calculo").Visible = False
            i = (i + 1) Mod 3
        End If
        Ctl($"pnF{familias(i)}code").BringToFront()
        Ctl($"pnF{familias(i)}calculo").Visible = True
        Calcula(i)
    End Sub

    Private Sub Calcula(i As Integer)
        Dim dg As controles.miDGW = Ctl("dg" & familias(i))
        Try
            cargando = True
            Dim dt As DataTable = CalculaDifusor(familias(i), unidad(), {Ctl("cmbCaudalPIL").SelectedValue, Ctl("cmbLamasDQJ").SelectedValue, ""}(i), controles.superFrm.idioma)
            EstiloDifusor(dg)
            dg.DataSource = dt
            dg.CurrentCell = Nothing
            If dt.Rows.Count <= 0 Then frm.msgError(frm.SacaError("5204", controles.superFrm.textosTB))
        Catch ex As Exception
            frm.msgError(ex.Message)
        Finally
            cargando = False
        End Try
    End Sub

    ''' <summary>
    ''' The diffuser row the user picks becomes the unit's diffuser.
    ''' </summary>
    Private Sub dgDif_CurrentCellChanged(sender As Object, e As EventArgs)
        Dim dg As controles.miDGW = CType(sender, controles.miDGW)
        If cargando OrElse unidad() Is Nothing OrElse dg.CurrentRow Is Nothing Then Exit Sub
        PonDifusor(unidad(), CType(dg.DataSource, DataTable).DefaultView.Item(dg.CurrentRow.Index).Row)
        cambia()
    End Sub

    ''' <summary>
    ''' The unit's diffuser in the code panel of its family, brought to the front.
    ''' </summary>
    Public Sub Muestra()
        Dim codigo As String = unidad()("CODIGO_DIFUSOR").ToString
        For Each fam In familias
            Ctl($"lblF{fam}code").Text = codigo
            Ctl($"lblF{fam}texto").Text = unidad()("TEXTO_DIFUSOR").ToString
        Next
        Dim i As Integer = Array.IndexOf(familias, codigo.Split("-"c)(0))
        If i >= 0 Then Ctl($"pnF{familias(i)}code").BringToFront()
    End Sub
End Class
