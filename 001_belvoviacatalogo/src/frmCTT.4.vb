' Fills the CTT form's selection combos and keeps its inputs consistent with what the user picks.
' Several changes cascade from one combo to the next: height rebuilds the diffuser list, the
' diffuser rebuilds its colour list, position rebuilds mounting, and outlet position rebuilds
' outlet type and the primary-air panel. Unit switches rewrite the typed value using the previous
' choice, which is remembered in OldVr and lVpr. Most handlers finish with limitesForm, so limits
' are refreshed after each change. Option Compare Text makes every = and Select Case string test
' here case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos
Imports SelroLix.CTT

Partial Public Class frmCTT
    Inherits belvovia.controles.frmBaseA

#Region "INICIALIZAR VARIABLES DEL FORMULARIO"

    ''' <summary>
    ''' Loads the two calculation modes, "flow" and "temp", with display texts looked up by CA01 and
    ''' CA02, and selects "flow". Unlike the other loaders in this region, it passes a failure to
    ''' msgError tagged "CTT".
    ''' </summary>
    Sub IniCmbCalculo()
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            cmbItems.Add(New cmbItems("flow", IdiomaObj("CA01", idiomaForm.getListadoDT)))
            cmbItems.Add(New cmbItems("temp", IdiomaObj("CA02", idiomaForm.getListadoDT)))
            'SELECCION DEL COMBO
            IniCombo(cmbCalculo, cmbItems, "flow")
        Catch ex As Exception
            objError.MsgAnexo = "CTT"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Switching between flow and temp changes which outlet-temperature and CW boxes accept input.
    ''' </summary>
    Private Sub cmbCalculo_Changed(sender As Object, e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        flowTemp()
    End Sub

    Private Sub cmbVr_SelectedChanged(sender As Object, e As EventArgs) Handles cmbVrVar.SelectedValueChanged
        ' SelectedValue is resolved late-bound on sender, so this handler relies on being attached
        ' only to cmbVrVar.
        Dim var As String = sender.SelectedValue
        ' txtVr is converted to a number before any branch runs, so non-numeric text raises an
        ' exception here.
        Dim vr As Double = txtVr.Text

        Select Case var
            Case "tpc"
                ' Percent and volt are set to fixed defaults of 100 and 10. Only percent enables
                ' the regulation panel; every other unit clears the four rpm buttons and disables
                ' it.
                txtVr.Text = 100
                pnRegulacion.Enabled = True
            Case "volt"
                txtVr.Text = 10
                btnRpm25u.Checked = False
                btnRpm50u.Checked = False
                btnRpm75u.Checked = False
                btnRpm100u.Checked = False
                pnRegulacion.Enabled = False
            Case "vmh"
                btnRpm25u.Checked = False
                btnRpm50u.Checked = False
                btnRpm75u.Checked = False
                btnRpm100u.Checked = False
                pnRegulacion.Enabled = False
                ' Coming from a unit without a flow value, the flow is rebuilt from the selected
                ' gama through fijaVolumen.
                If OldVr = "tpc" Or OldVr = "volt" Then
                    txtVr.Text = fijaVolumen(var)
                End If
                If OldVr = "vls" Then
                    ' Per-second to per-hour is multiplied by 3.6 and rounded to a whole number,
                    ' so 50 becomes 180.
                    txtVr.Text = Math.Round((vr * 3.6)).ToString("#0")
                End If
            Case "vls"
                btnRpm25u.Checked = False
                btnRpm50u.Checked = False
                btnRpm75u.Checked = False
                btnRpm100u.Checked = False
                pnRegulacion.Enabled = False
                If OldVr = "tpc" Or OldVr = "volt" Then
                    txtVr.Text = fijaVolumen(var)
                End If
                If OldVr = "vmh" Then
                    ' Per-hour to per-second is divided by 3.6 and rounded to one decimal, so 180
                    ' becomes 50.0 and 100 becomes 27.8. Re-selecting the same unit leaves the
                    ' text unchanged because no branch matches.
                    txtVr.Text = Math.Round((vr / 3.6), 1).ToString("#0.0")
                End If
        End Select

        ' OldVr has to be updated after the conversion, because each branch reads it as the unit
        ' the text was in.
        OldVr = var

        limitesForm()
    End Sub

    ''' <summary>
    ''' Gives the flow value to put in txtVr for the unit var. For vmh and vls it takes
    ''' _iModel.VzuVal for the selected gama. Any other unit returns the current text, so gama
    ''' changes leave percent and volt alone.
    ''' </summary>
    Public Function fijaVolumen(var As String) As Double

        Dim result As Double
        If var = "vmh" Then
            ' The value is rounded and formatted as a string, then converted back to Double on
            ' assignment. This also means the string-to-number conversion depends on the current
            ' culture.
            result = Math.Round(_iModel.VzuVal(cmbGama.SelectedValue)).ToString("#0")
        ElseIf var = "vls" Then
            ' vls is the vmh value divided by 3.6 to one decimal; for example, 500 becomes 138.9.
            result = Math.Round((_iModel.VzuVal(cmbGama.SelectedValue) / 3.6), 1).ToString("#0.0")
        Else
            result = txtVr.Text
        End If

        Return result
    End Function

    Private Sub lstVpr_SelectedChanged(sender As Object, e As EventArgs) Handles lstVpr.SelectedValueChanged
        'VARIABLES
        Dim vpr As Double = txtVpr.Text

        ' lVpr holds the previously selected index, so the value is converted only when the unit
        ' actually changes and repeated events do nothing.
        If lVpr <> sender.SelectedIndex Then
            'PRIMARIO
            If sender.SelectedIndex() = 0 Then
                ' Index 0 multiplies by 3.6, and the format string rounds to one decimal, so 10
                ' becomes 36.0. Any other index divides by 3.6, so 36.0 goes back to 10.0.
                txtVpr.Text = (vpr * 3.6).ToString("#0.0")
            Else
                txtVpr.Text = Math.Round((vpr / 3.6), 1).ToString("#0.0")
            End If
        End If

        lVpr = sender.SelectedIndex

        limitesForm()
    End Sub

    Private Sub flowTemp()

        ' All four boxes are switched off first, so after each call only the boxes for the current
        ' mode and use stay enabled. A use other than R, C, AC or AV leaves all four off.
        txtTSW_F.Enabled = False
        txtTSW_C.Enabled = False
        txtCW_F.Enabled = False
        txtCW_C.Enabled = False

        ' In flow mode the CW boxes are editable and the outlet-temperature boxes are not. In temp
        ' mode it is the reverse. AC uses only the _F column, as R does, while AV opens both
        ' columns.
        If cmbCalculo.SelectedValue = "flow" Then
            If cmbUso.SelectedValue = "R" Then
                txtCW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "C" Then
                txtCW_C.Enabled = True
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtCW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtCW_F.Enabled = True
                txtCW_C.Enabled = True
            End If
        Else
            If cmbUso.SelectedValue = "R" Then
                txtTSW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "C" Then
                txtTSW_C.Enabled = True
            End If
            If cmbUso.SelectedValue = "AC" Then
                txtTSW_F.Enabled = True
            End If
            If cmbUso.SelectedValue = "AV" Then
                txtTSW_F.Enabled = True
                txtTSW_C.Enabled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Sets which _F and _C boxes are editable for the selected use. R opens only _F, C opens only
    ''' _C, AC opens _F plus _C except TSW_C and CW_C, and AV opens all of them.
    ''' </summary>
    Sub Calor_Frio()

        '//REFRIGERACION
        If cmbUso.SelectedValue = "R" Then
            txtTEW_F.Enabled = True
            txtTSW_F.Enabled = True
            txtTR_F.Enabled = True
            txtHR_F.Enabled = True
            txtCW_F.Enabled = True
            txtTPR_F.Enabled = True
            txtHRP_F.Enabled = True
            txtTEW_C.Enabled = False
            txtTSW_C.Enabled = False
            txtTR_C.Enabled = False
            txtHR_C.Enabled = False
            txtCW_C.Enabled = False
            txtTPR_C.Enabled = False
            txtHRP_C.Enabled = False
        End If
        '/////////Calefaccion
        If cmbUso.SelectedValue = "C" Then
            txtTEW_F.Enabled = False
            txtTSW_F.Enabled = False
            txtTR_F.Enabled = False
            txtHR_F.Enabled = False
            txtCW_F.Enabled = False
            txtTPR_F.Enabled = False
            txtHRP_F.Enabled = False
            txtTEW_C.Enabled = True
            txtTSW_C.Enabled = True
            txtTR_C.Enabled = True
            txtHR_C.Enabled = True
            txtCW_C.Enabled = True
            txtTPR_C.Enabled = True
            txtHRP_C.Enabled = True
        End If


        '/////////Mixto Agua Caliente
        If cmbUso.SelectedValue = "AC" Then
            txtTEW_F.Enabled = True
            txtTSW_F.Enabled = True
            txtTR_F.Enabled = True
            txtHR_F.Enabled = True
            txtCW_F.Enabled = True
            txtTPR_F.Enabled = True
            txtHRP_F.Enabled = True
            txtTEW_C.Enabled = True
            txtTSW_C.Enabled = False
            txtTR_C.Enabled = True
            txtHR_C.Enabled = True
            txtCW_C.Enabled = False
            txtTPR_C.Enabled = True
            txtHRP_C.Enabled = True
        End If
        '/////////Mixto Ambos
        If cmbUso.SelectedValue = "AV" Then
            txtTEW_F.Enabled = True
            txtTSW_F.Enabled = True
            txtTR_F.Enabled = True
            txtHR_F.Enabled = True
            txtCW_F.Enabled = True
            txtTPR_F.Enabled = True
            txtHRP_F.Enabled = True
            txtTEW_C.Enabled = True
            txtTSW_C.Enabled = True
            txtTR_C.Enabled = True
            txtHR_C.Enabled = True
            txtCW_C.Enabled = True
            txtTPR_C.Enabled = True
            txtHRP_C.Enabled = True
        End If
        ' flowTemp has to run last, because it overrides the TSW and CW states set above according
        ' to the calculation mode.
        flowTemp()
    End Sub

    ''' <summary>
    ''' Only enables boxes and never disables them. When the primary panel is visible, it re-opens
    ''' the TPR box of the active column for R or C. limitesForm runs whether or not the panel is
    ''' shown.
    ''' </summary>
    Private Sub aireprimario()
        If pnPrimario.Visible = True Then
            '//REFRIGERACION
            If cmbUso.SelectedValue = "R" Then
                txtTPR_F.Enabled = True
            End If
            '/////////Calefaccion
            If cmbUso.SelectedValue = "C" Then
                txtTPR_C.Enabled = True
            End If
        End If
        limitesForm()
    End Sub

    ''' <summary>
    ''' Puts the single family entry "CTT" into cmbFamilia.
    ''' </summary>
    Sub IniCmbModelos()
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS
            cmbItems.Add(New cmbItems("CTT", ""))
            'SELECCION DEL COMBO
            IniCombo(cmbFamilia, cmbItems, "")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Procedimiento que carga las gamas que existen 0, 6 u 8
    ''' </summary>
    ''' <remarks></remarks>
    Sub IniCmbAncho()
        ' The default "0" matters because fijaVolumen reads the selected gama.
        Try

            Dim cmbItems As New List(Of cmbItems)

            'ITEMS

            cmbItems.Add(New cmbItems("0", ""))
            cmbItems.Add(New cmbItems("6", ""))
            cmbItems.Add(New cmbItems("8", ""))

            'SELECCION DEL COMBO

            IniCombo(cmbGama, cmbItems, "0")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Limits are recomputed first, and then txtVr is re-derived for the current flow unit from the
    ''' new gama.
    ''' </summary>
    Private Sub cmbGama_Changed(sender As Object, e As EventArgs) Handles cmbGama.SelectedValueChanged

        limitesForm()

        txtVr.Text = fijaVolumen(cmbVrVar.SelectedValue)

    End Sub
    ''' <summary>
    ''' Rutina que carga las siguientes alturas 2200, 0000, xxxx
    ''' </summary>
    ''' <remarks></remarks>
    Sub IniCmbAltura()
        ' Loads the height choices with "2200" as the default, which is below the height that
        ' IniCmbDifZu needs to offer DBB and DSA.
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS
            cmbItems.Add(New cmbItems("2200", ""))
            cmbItems.Add(New cmbItems("0000", ""))
            cmbItems.Add(New cmbItems("xxxx", ""))

            'SELECCION DEL COMBO
            IniCombo(cmbAltura, cmbItems, "2200")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Also handles TextChanged, so typing a height into cmbAltura rebuilds the diffuser list as
    ''' well.
    ''' </summary>
    Private Sub cmbAltura_Changed(sender As Object, e As EventArgs) Handles cmbAltura.SelectedValueChanged, cmbAltura.TextChanged
        IniCmbDifZu()
    End Sub
    ''' <summary>
    ''' Rutina que carga las bocas posteriores 0, 1, 2, 7, 9
    ''' </summary>
    ''' <remarks></remarks>
    Sub IniCmbBocasPosicion()
        ' Loads outlet positions P0, P1, P2, P7 and P9, with P0 as the default.
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS

            cmbItems.Add(New cmbItems("P0", ""))
            cmbItems.Add(New cmbItems("P1", ""))
            cmbItems.Add(New cmbItems("P2", ""))
            cmbItems.Add(New cmbItems("P7", ""))
            cmbItems.Add(New cmbItems("P9", ""))

            'SELECCION DEL COMBO
            IniCombo(cmbBocasPos, cmbItems, "P0")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Rutina defini el numero de bocas
    ''' </summary>
    ''' <remarks></remarks>
    Sub IniCmbBocasTipo()
        ' Reads cmbBocasPos, so positions must be loaded and selected before this runs. P0 allows
        ' only type "0". Every other position offers 1 to 3, with 1 as the default.
        Try

            Dim cmbItems As New List(Of cmbItems)

            'ITEMS
            If cmbBocasPos.SelectedValue = "P0" Then
                cmbItems.Add(New cmbItems("0", ""))
            Else
                cmbItems.Add(New cmbItems("1", ""))
                cmbItems.Add(New cmbItems("2", ""))
                cmbItems.Add(New cmbItems("3", ""))
            End If

            'SELECCION DEL COMBO
            IniCombo(cmbBocasTipo, cmbItems, If(cmbBocasPos.SelectedValue = "P0", "0", "1"))

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The type list is rebuilt first so that it matches the new position.
    ''' </summary>
    Private Sub cmbBoca_Changed(sender As Object, e As EventArgs) Handles cmbBocasPos.SelectedValueChanged
        IniCmbBocasTipo()

        ' The primary-air panel is shown only when there is an outlet (not P0). With P0 the
        ' primary value is reset to "0.0".
        pnPrimario.Visible = If(cmbBocasPos.SelectedValue = "P0", False, True)

        If cmbBocasPos.SelectedValue = "P0" Then
            txtVpr.Text = 0.ToString("#0.0")
        End If

        ' aireprimario re-opens the TPR box when the panel becomes visible and then refreshes
        ' limits.
        aireprimario()
    End Sub

    Private Sub cmbBocaTipo_Changed(sender As Object, e As EventArgs) Handles cmbBocasTipo.SelectedValueChanged
        limitesForm()
    End Sub

    Sub IniCmbPosicion()
        ' Loads positions R, A, B and C, with R as the default.
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS
            cmbItems.Add(New cmbItems("R", ""))
            cmbItems.Add(New cmbItems("A", ""))
            cmbItems.Add(New cmbItems("B", ""))
            cmbItems.Add(New cmbItems("C", ""))
            'SELECCION DEL COMBO
            IniCombo(cmbPosicion, cmbItems, "R")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Mounting choices depend on position, so they are rebuilt on every change.
    ''' </summary>
    Private Sub cmbPosicion_Changed(sender As Object, e As EventArgs) Handles cmbPosicion.SelectedValueChanged
        IniCmbMontaje()
    End Sub

    ''' <summary>
    ''' Procedimiento que se encraga de reconocer la pocision
    ''' </summary>
    ''' <remarks></remarks>

    Sub IniCmbMontaje()
        ' V is always offered. H is added only for position R, so any other position leaves V as
        ' the only choice.
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS

            cmbItems.Add(New cmbItems("V", ""))

            If cmbPosicion.SelectedValue = "R" Then
                cmbItems.Add(New cmbItems("H", ""))
            End If

            'SELECCION DEL COMBO
            IniCombo(cmbMontaje, cmbItems, "V")
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The picture is refreshed before the tray list is rebuilt for the new mounting.
    ''' </summary>
    Private Sub cmbMontaje_Changed(sender As Object, e As EventArgs) Handles cmbMontaje.SelectedValueChanged
        SacaPic()
        IniCmbBandeja()
    End Sub
    Sub IniCmbDifZu()
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)

            'ITEMS
            cmbItems.Add(New cmbItems("DSX", ""))
            ' DBB and DSA are offered only for "0000" or a height of 2300 or more, so they are
            ' absent at the default 2200. Text such as "xxxx" is not a height, so it does not
            ' qualify.
            Dim altura As Double
            ' CInt rounds before the comparison, so a typed 2299.6 counts as 2300 and qualifies.
            ' "0000" parses as 0, so it qualifies only through the SelectedValue test.
            Dim alturaAlta As Boolean = Double.TryParse(cmbAltura.Text, altura) AndAlso CInt(altura) >= 2300
            If cmbAltura.SelectedValue = "0000" OrElse alturaAlta Then
                cmbItems.Add(New cmbItems("DBB", ""))
            End If
            If cmbAltura.SelectedValue = "0000" OrElse alturaAlta Then
                cmbItems.Add(New cmbItems("DSA", ""))
            End If
            ' The resulting order is DSX, DBB, DSA, WGA, PAZ, with DSX selected by default.
            cmbItems.Add(New cmbItems("WGA", ""))
            cmbItems.Add(New cmbItems("PAZ", ""))
            'SELECCION DEL COMBO
            IniCombo(cmbDifZu, cmbItems, "DSX")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Choosing a diffuser rebuilds its colour list.
    ''' </summary>
    Private Sub cmbDifZu_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbDifZu.SelectedValueChanged
        IniCmbDifZuColor()
    End Sub
    Sub IniCmbDifZuColor()
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            ' Equals is case-sensitive, unlike = under Option Compare Text. If SelectedValue is
            ' Nothing, this call throws, the empty Catch swallows it, and the colour combo is not
            ' rebuilt.
            If cmbDifZu.SelectedValue.Equals("PAZ") Then


                'ITEMS
                cmbItems.Add(New cmbItems("00", ""))
                cmbItems.Add(New cmbItems("11", ""))
                cmbItems.Add(New cmbItems("22", ""))
                cmbItems.Add(New cmbItems("33", ""))
                cmbItems.Add(New cmbItems("44", ""))

            Else
                ' Any other diffuser gets all 25 two-digit codes with digits 0 to 4, with the
                ' first digit changing fastest.
                cmbItems.Add(New cmbItems("00", ""))
                cmbItems.Add(New cmbItems("10", ""))
                cmbItems.Add(New cmbItems("20", ""))
                cmbItems.Add(New cmbItems("30", ""))
                cmbItems.Add(New cmbItems("40", ""))
                cmbItems.Add(New cmbItems("01", ""))
                cmbItems.Add(New cmbItems("11", ""))
                cmbItems.Add(New cmbItems("21", ""))
                cmbItems.Add(New cmbItems("31", ""))
                cmbItems.Add(New cmbItems("41", ""))
                cmbItems.Add(New cmbItems("02", ""))
                cmbItems.Add(New cmbItems("12", ""))
                cmbItems.Add(New cmbItems("22", ""))
                cmbItems.Add(New cmbItems("32", ""))
                cmbItems.Add(New cmbItems("42", ""))
                cmbItems.Add(New cmbItems("03", ""))
                cmbItems.Add(New cmbItems("13", ""))
                cmbItems.Add(New cmbItems("23", ""))
                cmbItems.Add(New cmbItems("33", ""))
                cmbItems.Add(New cmbItems("43", ""))
                cmbItems.Add(New cmbItems("04", ""))
                cmbItems.Add(New cmbItems("14", ""))
                cmbItems.Add(New cmbItems("24", ""))
                cmbItems.Add(New cmbItems("34", ""))
                cmbItems.Add(New cmbItems("44", ""))

            End If
            'SELECCION DEL COMBO

            IniCombo(cmbDifZuColor, cmbItems, "22")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Loads the return grilles PAZ, IB1 and AL1, with PAZ as the default.
    ''' </summary>
    Sub IniCmbDifAb()
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS
            cmbItems.Add(New cmbItems("PAZ", ""))
            cmbItems.Add(New cmbItems("IB1", ""))
            cmbItems.Add(New cmbItems("AL1", ""))

            'SELECCION DEL COMBO
            IniCombo(cmbDifAb, cmbItems, "PAZ")
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same five matching-digit codes as the PAZ case of IniCmbDifZuColor, also defaulting to "22".
    ''' </summary>
    Sub IniCmbDifAbColor()
        Try
            'VARIABLES
            Dim cmbItems As New List(Of cmbItems)
            'ITEMS

            cmbItems.Add(New cmbItems("00", ""))
            cmbItems.Add(New cmbItems("11", ""))
            cmbItems.Add(New cmbItems("22", ""))
            cmbItems.Add(New cmbItems("33", ""))
            cmbItems.Add(New cmbItems("44", ""))

            'SELECCION DEL COMBO
            IniCombo(cmbDifAbColor, cmbItems, "22")
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
