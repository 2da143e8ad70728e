Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun

''' <summary>
''' The room-load screen's calls into the load calculation (eCargaCalc.calculos.clsCargaCalc): the
''' lists that fill its combos, reset, calculate, and the handlers of the compass, the interior-wall
''' toggles, the roof/floor checks and the wall orientations.
''' </summary>
Partial Public Class frmCarga
    Inherits controles.frmBaseA

    ''' <summary>
    ''' A single calculator serves the whole form: the combo fillers read its lists, resetea reads
    ''' its defaults, and calcula writes the inputs into it and then reads the results back.
    ''' </summary>
    Protected calc As New eCargaCalc.calculos.clsCargaCalc

#Region " COMBOS "
    ''' <summary>
    ''' Builds one item per row, with the value taken from column id and the text from column TEXTO.
    ''' An empty table gives an empty list, and a table that lacks either column throws at its first
    ''' row.
    ''' </summary>
    Private Shared Function Lista(t As DataTable, id As String) As List(Of cmbItems)
        Dim l As New List(Of cmbItems)
        For Each r As DataRow In t.Rows
            l.Add(New cmbItems(r(id).ToString, r("TEXTO").ToString))
        Next
        Return l
    End Function

    ''' <summary>
    ''' With porIndice the value is the item's position as text, and otherwise it is the string
    ''' itself. For example, {"N","S"} gives ("0","N"),("1","S") with porIndice and
    ''' ("N","N"),("S","S") without it.
    ''' </summary>
    Private Shared Function Lista(t As String(), porIndice As Boolean) As List(Of cmbItems)
        Dim l As New List(Of cmbItems)
        For i = 0 To t.Length - 1
            l.Add(New cmbItems(If(porIndice, i.ToString, t(i)), t(i)))
        Next
        Return l
    End Function

    Sub IniCmbZonas()
        IniCombo(cmb_h_zona, Lista(calc.Zonas, "ZONA"))
    End Sub
    Sub IniCmbTipo()
        ' The type values are positions, so resetea and calcula convert between calc.Tipo and the
        ' texts "0", "1", and so on with ToString and CInt.
        IniCombo(cmb_h_tipo, Lista(calc.Tipos, True))
    End Sub
    Sub IniCmbTechos()
        IniCombo(cmb_t_exterior, Lista(calc.Techos, "ID"))
    End Sub
    Sub IniCmbSuelos()
        IniCombo(cmb_s_exterior, Lista(calc.Suelos, "ID"))
    End Sub
    Sub IniCmbMuros()
        IniCombo(cmb_p_exterior, Lista(calc.Muros, "ID"))
    End Sub
    Sub IniCmbAcristalado()
        IniCombo(cmb_v_cristal, Lista(calc.Acristalado, "ID"))
    End Sub
    Sub inicmbOrienta()
        For Each c In {cmb_p1_orientacion, cmb_p2_orientacion, cmb_p3_orientacion, cmb_p4_orientacion}
            ' The orientation values are the strings themselves, which matches the string
            ' Orientacion of each Pared. Each combo gets its own list.
            IniCombo(c, Lista(calc.Orientaciones, False))
        Next
    End Sub
    Sub inicmbAisla()
        For Each c In {cmb_p1_ventanaaisla, cmb_p2_ventanaaisla, cmb_p3_ventanaaisla, cmb_p4_ventanaaisla, cmb_t_ventanaaisla}
            IniCombo(c, Lista(calc.Aislamientos, "ID"))
        Next
    End Sub
    Sub inicmbInnen()
        For Each c In {cmb_p1_Innen, cmb_p2_Innen, cmb_p3_Innen, cmb_p4_Innen}
            IniCombo(c, Lista(calc.Innen, "ID"))
        Next
    End Sub
#End Region

#Region " PAREDES "
    ''' <summary>
    ''' Builds a new array on each call, holding the controls of walls 1 to 4 in that order. resetea
    ''' and calcula use index i of this array together with calc.Paredes(i), so the order must
    ''' match.
    ''' </summary>
    Private Function Paredes() As (orienta As FlatComboBox, innen As FlatComboBox, aisla As FlatComboBox, b As mCaja, h As mCaja, n As mCaja, inter As Button)()
        Return {(cmb_p1_orientacion, cmb_p1_Innen, cmb_p1_ventanaaisla, tx_p1_ventanaB, tx_p1_ventanaH, tx_p1_ventanaUnidades, btnP1inter),
                (cmb_p2_orientacion, cmb_p2_Innen, cmb_p2_ventanaaisla, tx_p2_ventanaB, tx_p2_ventanaH, tx_p2_ventanaUnidades, btnP2inter),
                (cmb_p3_orientacion, cmb_p3_Innen, cmb_p3_ventanaaisla, tx_p3_ventanaB, tx_p3_ventanaH, tx_p3_ventanaUnidades, btnP3inter),
                (cmb_p4_orientacion, cmb_p4_Innen, cmb_p4_ventanaaisla, tx_p4_ventanaB, tx_p4_ventanaH, tx_p4_ventanaUnidades, btnP4inter)}
    End Function

    ''' <summary>
    ''' The compass: the button pressed reads "Nord", the others are cleared, and the outer walls
    ''' take their orientation from it (revisaOrienta).
    ''' </summary>
    Private Sub btnNorte_Click(sender As Object, e As EventArgs) Handles btn00.Click, btn01.Click, btn02.Click, btn10.Click, btn12.Click, btn20.Click, btn21.Click, btn22.Click
        ' When the loop ends, exactly one of the eight buttons reads Nord, namely the one that was
        ' clicked.
        For Each b In {btn00, btn01, btn02, btn10, btn12, btn20, btn21, btn22}
            b.Text = If(b Is sender, "Nord", "")
        Next
        revisaOrienta()
    End Sub

    ''' <summary>
    ''' Toggles a wall between interior ("Innenwand") and exterior; an exterior wall takes its
    ''' orientation from the compass.
    ''' </summary>
    Private Sub btnPinter_Click(sender As Object, e As EventArgs) Handles btnP1inter.Click, btnP2inter.Click, btnP3inter.Click, btnP4inter.Click
        For Each p In Paredes()
            If p.inter Is sender Then
                ' From interior to exterior, the text is cleared, and if the orientation is still
                ' 0 (or -1 when nothing is selected) index 1 is chosen. Changing the index raises
                ' SelectedIndexChanged, which turns the window boxes on.
                If p.inter.Text = "Innenwand" Then
                    p.inter.Text = ""
                    If p.orienta.SelectedIndex <= 0 Then p.orienta.SelectedIndex = 1
                    revisaOrienta()
                Else
                    ' From exterior to interior, only index 0 is set; the change handler then
                    ' writes "Innenwand" and turns the window boxes off.
                    p.orienta.SelectedIndex = 0
                End If
            End If
        Next
    End Sub

    Private Sub cmb_orientacion_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmb_p1_orientacion.SelectedIndexChanged, cmb_p2_orientacion.SelectedIndexChanged, cmb_p3_orientacion.SelectedIndexChanged, cmb_p4_orientacion.SelectedIndexChanged
        For Each p In Paredes()
            If p.orienta Is sender Then
                ' Index 0, or -1 when nothing is selected, means an interior wall: its Innen
                ' choice is on and its window width, height, count and insulation are off. Any
                ' other index does the reverse.
                Dim interior As Boolean = p.orienta.SelectedIndex <= 0
                p.inter.Text = If(interior, "Innenwand", "")
                p.innen.Enabled = interior
                p.b.Enabled = Not interior : p.h.Enabled = Not interior : p.n.Enabled = Not interior : p.aisla.Enabled = Not interior
            End If
        Next
    End Sub

    Private Sub chk_h_K_CheckedChanged(sender As Object, e As EventArgs) Handles chk_h_superiorK.CheckedChanged, chk_h_inferiorK.CheckedChanged, chk_h_SuperiorTechoInclinado.CheckedChanged
        ' Roof and floor types and roof windows count only when the room above/below is not conditioned.
        cmb_t_exterior.Enabled = Not chk_h_superiorK.Checked
        ' A sloped roof keeps the roof-window group enabled even when the room above is
        ' conditioned. For example, superiorK alone disables it, while superiorK together with the
        ' slope check enables it.
        gbTechoAisla.Enabled = Not chk_h_superiorK.Checked OrElse chk_h_SuperiorTechoInclinado.Checked
        cmb_s_exterior.Enabled = Not chk_h_inferiorK.Checked
    End Sub

    Private Sub tx_h_TextChanged(sender As Object, e As EventArgs) Handles tx_h_largo.TextChanged, tx_h_ancho.TextChanged, tx_h_alto.TextChanged
        ' The room size bounds the windows of every wall.
        miraVentanasP1() : miraVentanasP2() : miraVentanasP3() : miraVentanasP4() : miraVentanasT()
    End Sub
#End Region

#Region " CALCULO "
    ''' <summary>
    ''' Mono draws no text in a label not at least two pixels higher than its font (the result
    ''' labels are 14 px high for a 16 px font), so such labels grow to that height.
    ''' </summary>
    Private Sub frmCarga_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Walks the whole control tree with an explicit stack, so labels inside nested containers
        ' are reached too. For example, a 16 px font makes a label 18 px high, and AutoSize labels
        ' are left alone.
        Dim pendientes As New Stack(Of Control)({Me})
        While pendientes.Count > 0
            For Each c As Control In pendientes.Pop.Controls
                If TypeOf c Is Label AndAlso Not c.AutoSize AndAlso c.Height < c.Font.Height + 2 Then c.Height = c.Font.Height + 2
                pendientes.Push(c)
            Next
        End While
    End Sub

    ''' <summary>
    ''' Empty or non-numeric text becomes 0 instead of raising an error, so a blank box enters the
    ''' calculation as 0.
    ''' </summary>
    Private Shared Function Num(t As String) As Double
        Return If(IsNumeric(t), CDbl(t), 0)
    End Function

    ''' <summary>
    ''' Resets the calculator, copies its defaults into every control, and clears the results so
    ''' that old results are not left beside the new defaults. Errors are shown to the user and not
    ''' thrown.
    ''' </summary>
    Sub resetea()
        Try
            calc.resetea()
            tx_h_largo.Text = calc.Largo : tx_h_ancho.Text = calc.Ancho : tx_h_alto.Text = calc.Alto
            ' Combos are set through SelectedValue as text, so each default must match an item
            ' value built by Lista.
            cmb_h_zona.SelectedValue = calc.Zona.ToString
            cmb_h_tipo.SelectedValue = calc.Tipo.ToString
            rb_h_centrociudad.Checked = calc.CentroCiudad : rb_h_afueras.Checked = Not calc.CentroCiudad
            tx_h_temp.Text = calc.TempInterior
            tx_p_numero.Text = calc.Personas
            ' Activity levels 0, 1 and 2 map to the low, medium and high buttons, and calcula maps
            ' them back in the same way.
            rb_p_abaja.Checked = calc.Actividad = 0 : rb_p_amedia.Checked = calc.Actividad = 1 : rb_p_aalta.Checked = calc.Actividad = 2
            ' The lights check is always set on, because the calculator gives no value for it.
            tx_h_lucesP.Text = calc.LucesPotencia : tx_h_lucesU.Text = calc.LucesUso : chk_h_luceS.Checked = True
            tx_h_cia.Text = calc.CargaInternaAdicional
            chk_h_superiorK.Checked = calc.SuperiorClimatizado
            chk_h_inferiorK.Checked = calc.InferiorClimatizado
            chk_h_lateralesK.Checked = calc.LateralesClimatizado
            ' The sloped-roof check is always cleared, because the calculator holds no value for
            ' it.
            chk_h_SuperiorTechoInclinado.Checked = False
            cmb_p_exterior.SelectedValue = calc.MuroExterior.ToString
            cmb_t_exterior.SelectedValue = calc.TechoExterior.ToString
            cmb_s_exterior.SelectedValue = calc.SueloExterior.ToString
            cmb_v_cristal.SelectedValue = calc.Cristal.ToString
            Dim ps = Paredes()
            For i = 0 To 3
                With calc.Paredes(i)
                    ' Setting the orientation can raise SelectedIndexChanged, which turns that
                    ' wall's window boxes on or off to match.
                    ps(i).orienta.SelectedValue = .Orientacion
                    ps(i).innen.SelectedValue = .Innen.ToString
                    ps(i).aisla.SelectedValue = .VentanaAisla.ToString
                    ps(i).b.Text = .VentanaB : ps(i).h.Text = .VentanaH : ps(i).n.Text = .VentanaUnidades
                End With
            Next
            tx_t_ventanaB.Text = calc.TechoVentanaB : tx_t_ventanaH.Text = calc.TechoVentanaH
            tx_t_ventanaUnidades.Text = calc.TechoVentanaUnidades : cmb_t_ventanaaisla.SelectedValue = calc.TechoVentanaAisla.ToString
            For Each l In {txtParedesExt_R, txtParedesInt_R, txtVentanas_R, txtPersonas_r, txtIluminacion_r, txtCargasInt_r, txtCargasInteriores_r, txtCargasExteriores_r, txtTotal_R, txtMomento_r}
                l.Text = ""
            Next
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Sub calcula()
        Try
            ' Every text box goes through Num, so an empty box is sent to the calculator as 0.
            calc.Largo = Num(tx_h_largo.Text) : calc.Ancho = Num(tx_h_ancho.Text) : calc.Alto = Num(tx_h_alto.Text)
            ' A combo value that cannot be converted to an integer throws here; the catch below
            ' shows the error and no calculation runs.
            calc.Zona = CInt(cmb_h_zona.SelectedValue)
            calc.Tipo = CInt(cmb_h_tipo.SelectedValue)
            calc.CentroCiudad = rb_h_centrociudad.Checked
            calc.TempInterior = Num(tx_h_temp.Text)
            calc.Personas = CInt(Num(tx_p_numero.Text))
            ' High is tested first and then medium; if neither is checked, the level is low (0).
            calc.Actividad = If(rb_p_aalta.Checked, 2, If(rb_p_amedia.Checked, 1, 0))
            calc.LucesPotencia = Num(tx_h_lucesP.Text)
            calc.LucesUso = Num(tx_h_lucesU.Text)
            calc.CargaInternaAdicional = Num(tx_h_cia.Text)
            calc.SuperiorClimatizado = chk_h_superiorK.Checked
            calc.InferiorClimatizado = chk_h_inferiorK.Checked
            calc.LateralesClimatizado = chk_h_lateralesK.Checked
            calc.MuroExterior = CInt(cmb_p_exterior.SelectedValue)
            calc.TechoExterior = CInt(cmb_t_exterior.SelectedValue)
            calc.SueloExterior = CInt(cmb_s_exterior.SelectedValue)
            calc.Cristal = CInt(cmb_v_cristal.SelectedValue)
            Dim ps = Paredes()
            For i = 0 To 3
                ' A new Pared replaces each wall, so no values from an earlier calculation remain.
                calc.Paredes(i) = New eCargaCalc.calculos.clsCargaCalc.Pared With {
                    .Orientacion = CStr(ps(i).orienta.SelectedValue),
                    .Innen = CInt(ps(i).innen.SelectedValue),
                    .VentanaB = Num(ps(i).b.Text), .VentanaH = Num(ps(i).h.Text),
                    .VentanaUnidades = CInt(Num(ps(i).n.Text)),
                    .VentanaAisla = CInt(ps(i).aisla.SelectedValue)}
            Next
            calc.TechoVentanaB = Num(tx_t_ventanaB.Text) : calc.TechoVentanaH = Num(tx_t_ventanaH.Text)
            calc.TechoVentanaUnidades = CInt(Num(tx_t_ventanaUnidades.Text))
            calc.TechoVentanaAisla = CInt(cmb_t_ventanaaisla.SelectedValue)

            ' Runs only after every input has been set, and every result below is read after it.
            calc.calcula()

            ' The "#0" format rounds to a whole number and always shows at least one digit, so
            ' 1234.6 gives "1235" and 0.4 gives "0".
            txtParedesExt_R.Text = calc.ParedesExteriores.ToString("#0")
            txtParedesInt_R.Text = calc.ParedesInteriores.ToString("#0")
            txtVentanas_R.Text = calc.Ventanas.ToString("#0")
            txtPersonas_r.Text = calc.PersonasCarga.ToString("#0")
            txtIluminacion_r.Text = calc.Iluminacion.ToString("#0")
            ' This reads the same property that was set from tx_h_cia above, and it is read after
            ' the calculation.
            txtCargasInt_r.Text = calc.CargaInternaAdicional.ToString("#0")
            txtCargasInteriores_r.Text = calc.CargasInteriores.ToString("#0")
            txtCargasExteriores_r.Text = calc.CargasExteriores.ToString("#0")
            txtTotal_R.Text = calc.Total.ToString("#0")
            ' Momento is shown as it is, without number formatting.
            txtMomento_r.Text = calc.Momento
            ' The results tab opens only when everything succeeds; on an error, the message is
            ' shown and the current tab stays.
            mTab.SelectedTab = TabResultado
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region

End Class
