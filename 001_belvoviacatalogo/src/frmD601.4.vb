' Fills the fixed option lists of the D601 selection form and keeps its input text boxes in step
' with what is chosen. Changing a combo triggers a chain: the nozzle model rebuilds the
' outlet-size and input-mode lists, the installation rebuilds the use list, the use runs
' Calor_Frio, and the calculation mode runs caudal_dif. Calor_Frio enables each group of fields
' and then relies on caudal_dif to override the flow and outlet-temperature boxes. Most methods
' end with empty Catch blocks, so an exception stops the remaining steps with no message. Option
' Compare Text makes the = and <> string tests below case-insensitive, but not the Equals and
' Contains calls.
Option Compare Text
Imports BELVOVIA.controles
Imports BELVOVIA.datos
Partial Public Class frmD601
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Writes a default into every condition box. "#0" gives a whole number and "#0.0" one decimal,
    ''' so 15 shows as 15.0, using the current culture's decimal separator.
    ''' </summary>
    Public Sub clear_txtFiltro()
        Try
            txtPs.Text = 60.ToString("#0")
            txtVzu.Text = 100.ToString("#0.0")
            txtAjusteTobera.Text = 50.ToString("#0")
            txtCW_F.Text = 250.ToString("#0")
            txtTEW_F.Text = 15.ToString("#0.0")
            txtTSW_F.Text = 18.ToString("#0.0")
            txtTPR_F.Text = 14.ToString("#0.0")
            txtTEA_F.Text = 24.ToString("#0.0")
            txtHR_F.Text = 47.ToString("#0")

            txtCW_C.Text = 150.ToString("#0")
            txtTEW_C.Text = 40.ToString("#0.0")
            txtTSW_C.Text = 37.ToString("#0.0")
            txtTPR_C.Text = 23.ToString("#0.0")
            txtTEA_C.Text = 23.ToString("#0.0")

            ' Altitude and the three filter boxes start at 0, unlike the condition defaults above.
            txtAltitud.Text = 0.ToString("#0")

            txtQT_Ffilter.Text = 0.ToString("#0")
            txtQT_Cfilter.Text = 0.ToString("#0")
            txtLWAfilter.Text = 0.ToString("#0")

        Catch cc As datos.Excepcion.clsError
            msgError(cc)
        Catch ex As Exception
            objError.MsgAnexo = "D601"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    ''' <summary>
    ''' A single-entry list with an empty display text, so the range combo has nothing else to
    ''' choose.
    ''' </summary>
    Public Sub IniCmbGama()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("D601", ""))
            IniCombo(cmbGama, cmbData, "")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbModelo()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("A", ""))
            ' The third IniCombo argument here is the list's only value, "A". The range list
            ' passes an empty string instead.
            IniCombo(cmbModelo, cmbData, "A")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbVias()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("2", ""))
            IniCombo(cmbViasImpulsion, cmbData, "2")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' "**" comes first and is passed as the third argument. The remaining entries are zero-padded
    ''' two-digit lengths from 09 to 30 in steps of 3.
    ''' </summary>
    Public Sub IniCmbLongitud()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("**", ""))
            cmbData.Add(New controles.comun.cmbItems("09", ""))
            cmbData.Add(New controles.comun.cmbItems("12", ""))
            cmbData.Add(New controles.comun.cmbItems("15", ""))
            cmbData.Add(New controles.comun.cmbItems("18", ""))
            cmbData.Add(New controles.comun.cmbItems("21", ""))
            cmbData.Add(New controles.comun.cmbItems("24", ""))
            cmbData.Add(New controles.comun.cmbItems("27", ""))
            cmbData.Add(New controles.comun.cmbItems("30", ""))
            IniCombo(cmbNL, cmbData, "**")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' "*" heads the list. "V" is the one model that the handlers below treat specially.
    ''' </summary>
    Public Sub IniCmbToberas()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("*", ""))
            cmbData.Add(New controles.comun.cmbItems("B", ""))
            cmbData.Add(New controles.comun.cmbItems("C", ""))
            cmbData.Add(New controles.comun.cmbItems("D", ""))
            cmbData.Add(New controles.comun.cmbItems("E", ""))
            cmbData.Add(New controles.comun.cmbItems("V", ""))
            IniCombo(cmbModeloTobera, cmbData, "*")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' If no model is selected, SelectedValue.Equals throws. The empty Catch then skips everything
    ''' below, including the list rebuilds.
    ''' </summary>
    Private Sub cmbToberas_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbModeloTobera.SelectedValueChanged
        Try
            If cmbModeloTobera.SelectedValue.Equals("V") Then
                ' With Option Strict off, the integer 0 is converted to the text "0". The panel,
                ' its spin control and the picSala drawing are cleared because model V uses none
                ' of them.
                txtX.Text = 0
                txtY.Text = 0
                txtLsu.Text = 0
                pnVena.Enabled = False
                spnVena.Enabled = False
                pintaGx(picSala, Nothing)
            Else
                pnVena.Enabled = True
                spnVena.Enabled = True
            End If
            SacaPic()
            ' The nozzle adjustment label, box and unit show only for model V. If(x, True, False)
            ' simply yields x.
            lblAjusteTobera.Visible = If(cmbModeloTobera.SelectedValue.Equals("V"), True, False)
            txtAjusteTobera.Visible = If(cmbModeloTobera.SelectedValue.Equals("V"), True, False)
            lblAjusteTobera_u.Visible = If(cmbModeloTobera.SelectedValue.Equals("V"), True, False)
            ' Both lists read the current model, so they must be rebuilt after every model change.
            ' For example, switching away from V drops outlet size 158 and the combined input
            ' modes.
            Call IniCmbBocaDim()
            Call IniCmbEntra()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbInstalacion()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("2F", ""))
            cmbData.Add(New controles.comun.cmbItems("4F", ""))
            cmbData.Add(New controles.comun.cmbItems("2A", ""))
            cmbData.Add(New controles.comun.cmbItems("4A", ""))
            IniCombo(cmbInstalacion, cmbData, "2F")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The use list depends on the installation, so it is rebuilt before limitesForm runs. This
    ''' handler has no Try, so errors propagate.
    ''' </summary>
    Private Sub cmbInstalacion_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbInstalacion.SelectedValueChanged
        IniCmbUso()
        limitesForm()
    End Sub
    Public Sub IniCmbBocaPos()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("P1", ""))
            cmbData.Add(New controles.comun.cmbItems("P2", ""))
            cmbData.Add(New controles.comun.cmbItems("P3", ""))
            cmbData.Add(New controles.comun.cmbItems("P4", ""))
            cmbData.Add(New controles.comun.cmbItems("P5", ""))
            cmbData.Add(New controles.comun.cmbItems("P6", ""))
            ' P2 is passed as the third argument even though P1 is listed first.
            IniCombo(cmbPosicionBoca, cmbData, "P2")
        Catch ex As Exception

        End Try
    End Sub

    Public Sub IniCmbBocaDim()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("*", ""))
            cmbData.Add(New controles.comun.cmbItems("98", ""))
            cmbData.Add(New controles.comun.cmbItems("123", ""))
            cmbData.Add(New controles.comun.cmbItems("148", ""))
            ' Or evaluates both Equals calls. Size 158 is offered only for model V or the "*"
            ' placeholder.
            If cmbModeloTobera.SelectedValue.Equals("V") Or cmbModeloTobera.SelectedValue.Equals("*") Then
                cmbData.Add(New controles.comun.cmbItems("158", ""))
            End If

            IniCombo(cmbBocaAire, cmbData, "*")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Advances the clicked list by one and wraps from the last item to the first; with 3 items,
    ''' index 2 becomes 0. sender is used late-bound, so it must expose SelectedIndex and Items.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lstL.Click, lstD.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub


    ''' <summary>
    ''' String.Contains is case-sensitive and ignores Option Compare. Installations 2F and 2A give
    ''' uses R, C, AC and AV; 4F and 4A give only AA.
    ''' </summary>
    Public Sub IniCmbUso()
        Try

            Dim cmbData As New List(Of controles.comun.cmbItems)
            If cmbInstalacion.SelectedValue.Contains("2") Then
                ' The display text comes from the form's language table under code U01, and U02 to
                ' U05 below follow the same pattern.
                cmbData.Add(New controles.comun.cmbItems("R", Me.IdiomaObj("U01", idiomaForm.getListadoDT())))
            End If
            'CALOR
            If cmbInstalacion.SelectedValue.Contains("2") Then
                cmbData.Add(New controles.comun.cmbItems("C", Me.IdiomaObj("U02", idiomaForm.getListadoDT())))
            End If
            'CALENTAR Y ENFRIAR
            If cmbInstalacion.SelectedValue.Contains("2") Then
                cmbData.Add(New controles.comun.cmbItems("AC", Me.IdiomaObj("U03", idiomaForm.getListadoDT())))
            End If
            'ENFRIAR Y VENTILAR
            If cmbInstalacion.SelectedValue.Contains("2") Then
                cmbData.Add(New controles.comun.cmbItems("AV", Me.IdiomaObj("U04", idiomaForm.getListadoDT())))
            End If
            'CALENTAR Y ENFRIAR
            If cmbInstalacion.SelectedValue.Contains("4") Then
                cmbData.Add(New controles.comun.cmbItems("AA", Me.IdiomaObj("U05", idiomaForm.getListadoDT())))
            End If

            ' An empty third argument is passed, as for the range list.
            IniCombo(cmbUso, cmbData, "")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbUso_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbUso.SelectedValueChanged
        Call Calor_Frio()
    End Sub

    ''' <summary>
    ''' PS and VP are offered for every model. The percentage-based and combined modes are added
    ''' only when the model is V.
    ''' </summary>
    Public Sub IniCmbEntra()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            ' PS
            cmbData.Add(New controles.comun.cmbItems("PS", "ps"))
            'VENA
            cmbData.Add(New controles.comun.cmbItems("VP", "VP"))

            If cmbModeloTobera.SelectedValue.Equals("V") Then
                'PORCENTAJE
                cmbData.Add(New controles.comun.cmbItems("%", "%"))
            End If
            ' Vena y Ps
            If cmbModeloTobera.SelectedValue.Equals("V") Then
                'VENA Y PS
                cmbData.Add(New controles.comun.cmbItems("VPPS", "ps + VP"))
            End If
            If cmbModeloTobera.SelectedValue.Equals("V") Then
                ' Ps y %
                cmbData.Add(New controles.comun.cmbItems("PS%", "ps + %"))
            End If
            'Vena y %
            If cmbModeloTobera.SelectedValue.Equals("V") Then
                cmbData.Add(New controles.comun.cmbItems("VP%", "VP + %"))

            End If
            ' "*" is added as an input mode but has no case in Entrada.
            If cmbModeloTobera.SelectedValue.Equals("V") Then
                'TODOS
                cmbData.Add(New controles.comun.cmbItems("*", "*"))
            End If
            IniCombo(cmbEntra, cmbData, "")
        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbEntra_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cmbEntra.SelectedValueChanged
        Call Entrada()
    End Sub

    ''' <summary>
    ''' Disables all three input boxes first, then re-enables only those the mode names. "*", an
    ''' empty selection or any unlisted value leaves all three disabled before limitesForm runs.
    ''' </summary>
    Private Sub Entrada()
        Try
            txtAjusteTobera.Enabled = False
            txtPs.Enabled = False
            txtVzu.Enabled = False

            Select Case cmbEntra.SelectedValue
                Case "VP"
                    txtVzu.Enabled = True
                Case "PS"
                    txtPs.Enabled = True
                Case "%"
                    txtAjusteTobera.Enabled = True
                Case "VPPS"
                    txtVzu.Enabled = True
                    txtPs.Enabled = True
                Case "VP%"
                    txtVzu.Enabled = True
                    txtAjusteTobera.Enabled = True
                Case "PS%"
                    txtPs.Enabled = True
                    txtAjusteTobera.Enabled = True

            End Select
            limitesForm()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The two calculation modes are "flow" and "temp". caudal_dif treats every value other than
    ''' "flow" like "temp".
    ''' </summary>
    Public Sub IniCmbCalculo()
        Try
            Dim cmbData As New List(Of controles.comun.cmbItems)
            cmbData.Add(New controles.comun.cmbItems("flow", Me.IdiomaObj("CA01", idiomaForm.getListadoDT())))
            cmbData.Add(New controles.comun.cmbItems("temp", Me.IdiomaObj("CA02", idiomaForm.getListadoDT())))
            IniCombo(cmbCalculo, cmbData, "")

        Catch ex As Exception

        End Try
    End Sub

    Private Sub cmbCalculo_Changed(ByVal sender As Object, ByVal e As EventArgs) Handles cmbCalculo.SelectedValueChanged
        Call caudal_dif()
    End Sub

    ''' <summary>
    ''' The _C group is enabled for every use except R, and the _F group for every use except C. So
    ''' AC, AV and AA enable both groups.
    ''' </summary>
    Public Sub Calor_Frio()
        Try
            txtCW_F.Enabled = False
            txtTEW_F.Enabled = False
            txtTSW_F.Enabled = False
            txtTPR_F.Enabled = False
            txtTEA_F.Enabled = False
            txtHR_F.Enabled = False
            txtQT_Ffilter.Enabled = False

            txtCW_C.Enabled = False
            txtTEW_C.Enabled = False
            txtTSW_C.Enabled = False
            txtTPR_C.Enabled = False
            txtTEA_C.Enabled = False
            txtQT_Cfilter.Enabled = False


            If cmbUso.SelectedValue <> "R" Then
                txtCW_C.Enabled = True
                txtTEW_C.Enabled = True
                txtTSW_C.Enabled = True
                txtTPR_C.Enabled = True
                txtTEA_C.Enabled = True
                txtQT_Cfilter.Enabled = True
            End If
            If cmbUso.SelectedValue <> "C" Then
                txtCW_F.Enabled = True
                txtTEW_F.Enabled = True
                txtTSW_F.Enabled = True
                txtTPR_F.Enabled = True
                txtTEA_F.Enabled = True
                txtHR_F.Enabled = True
                txtQT_Ffilter.Enabled = True
            End If

            ' caudal_dif must run after the group enabling, because it re-disables and resets the
            ' CW and TSW boxes. Without it, those boxes would stay enabled whatever the
            ' calculation mode. SacaPic follows because the diagram depends on the use.
            Call caudal_dif()
            Call SacaPic()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Each call zeroes and disables the four CW and TSW boxes and overwrites any typed values. It
    ''' then re-enables one set by mode: flow enables CW with 250 and 150, any other mode enables
    ''' TSW with 18.0 and 37.0.
    ''' </summary>
    Private Sub caudal_dif()
        Try
            txtTSW_F.Enabled = False
            txtTSW_F.Text = 0.ToString("#0.0")
            txtTSW_C.Enabled = False
            txtTSW_C.Text = 0.ToString("#0.0")
            txtCW_F.Enabled = False
            txtCW_F.Text = 0.ToString("#0")
            txtCW_C.Enabled = False
            txtCW_C.Text = 0.ToString("#0")

            ' This = comparison is case-insensitive under Option Compare Text, so "FLOW" would
            ' also match.
            If cmbCalculo.SelectedValue = "flow" Then
                If cmbUso.SelectedValue = "R" Then
                    txtCW_F.Enabled = True
                    txtCW_F.Text = 250.ToString("#0")
                End If
                If cmbUso.SelectedValue = "C" Then
                    txtCW_C.Enabled = True
                    txtCW_C.Text = 150.ToString("#0")
                End If
                ' With flow and use AC, TEW_C is set to 40.0 and CW_F to 250 and enabled, while
                ' CW_C stays 0 and disabled. txtTEW_c is the same control as txtTEW_C because VB
                ' identifiers ignore case.
                If cmbUso.SelectedValue = "AC" Then
                    txtTEW_c.Text = 40.ToString("#0.0")
                    txtCW_F.Enabled = True
                    txtCW_F.Text = 250.ToString("#0")
                    txtCW_C.Enabled = False
                    txtCW_C.Text = 0.ToString("#0")
                End If
                ' AV and AA enable both flows, so flow mode gives CW_F = 250 and CW_C = 150.
                If cmbUso.SelectedValue = "AV" Or cmbUso.SelectedValue = "AA" Then
                    txtTEW_c.Text = 40.ToString("#0.0")
                    txtCW_F.Enabled = True
                    txtCW_F.Text = 250.ToString("#0")
                    txtCW_C.Enabled = True
                    txtCW_C.Text = 150.ToString("#0")
                End If
            Else
                If cmbUso.SelectedValue = "R" Then
                    txtTSW_F.Enabled = True
                    txtTSW_F.Text = 18.ToString("#0.0")
                End If
                If cmbUso.SelectedValue = "C" Then
                    txtTSW_C.Enabled = True
                    txtTSW_C.Text = 37.ToString("#0.0")
                End If
                ' In temperature mode with use AC, only TSW_F is enabled (at 18.0), and TSW_C
                ' stays 0.0 and disabled.
                If cmbUso.SelectedValue = "AC" Then
                    txtTEW_c.Text = 40.ToString("#0.0")
                    txtTSW_F.Enabled = True
                    txtTSW_F.Text = 18.ToString("#0.0")
                    txtTSW_C.Enabled = False
                    txtTSW_C.Text = 0.ToString("#0.0")
                End If
                If cmbUso.SelectedValue = "AV" Or cmbUso.SelectedValue = "AA" Then
                    txtTEW_c.Text = 40.ToString("#0.0")
                    txtTSW_F.Enabled = True
                    txtTSW_F.Text = 18.ToString("#0.0")
                    txtTSW_C.Enabled = True
                    txtTSW_C.Text = 37.ToString("#0.0")
                End If
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Model V uses base name D601 and every other model uses DISA601. The diagram name appends the
    ''' outlet-ways and use values, so V with ways 2 and use AC gives D601-2-AC.
    ''' </summary>
    Private Sub SacaPic()
        Try
            Dim pic As String = If(cmbModeloTobera.SelectedValue.Equals("V"), "D601", "DISA601")
            Me.picD601.Image = CType(rm.GetObject(pic), Bitmap)
            Me.picDibu.Image = CType(rm.GetObject(pic & "-" & cmbViasImpulsion.SelectedValue & "-" & cmbUso.SelectedValue), Bitmap)
        Catch ex As Exception

        End Try
    End Sub
End Class
