' Resets and reconfigures the DISA configurator form for whichever model is picked in cmbModelo.
' It also keeps the slot buttons, the drawing, the air-connection list, the cold/heat inputs and
' the water-flow inputs consistent with each other. ReseteaModelo first returns every
' model-dependent control to a default, then enables only what the chosen model uses, and ends by
' recomputing limits through limitesForm. Changing btnR1 or btnR2 redraws the picture through
' revisadibujos, so ranuras must run after the model and use are set. Option Compare Text makes
' the = and Select Case string tests on model names and lama codes case-insensitive.
Option Compare Text

Imports belvovia.datos
Imports belvovia.controles.Extensiones
Imports System.IO
Imports belvovia.controles

Partial Public Class frmDisa
    Inherits controles.frmBaseA


#Region " Declaraciones "

    'Combos y variables de selección

#End Region

#Region " Funciones Form "

    ''' <summary>
    ''' Wraps clsError errors are rethrown unchanged, while any other exception is stored in
    ''' objError and that is thrown, so callers only ever see clsError.
    ''' </summary>
    Private Sub ReseteaModelo()

        Try
            dtDISA.Clear()

            dgSeleccion.Refresh()
            msjTotal.Text = ""
            msjFiltro.Text = ""
            FiltroNo()

            ' txtL is put back to 58x20 at (190,185) because DISA-360 widens and moves it; without
            ' this, leaving DISA-360 would keep the wide box.
            lstL.SelectedIndex = 0
            txtL.Location = New Point(190, 185)
            txtL.Size = New Size(58, 20)

            txtLG.Text = 0
            txtX.Text = 0
            txtY.Text = 0
            txtLpa.Text = 0
            txtLsu.Text = 0
            cmbPAz.SelectedIndex = 0
            cmbPAa.SelectedIndex = 0
            pnDifusor.Visible = False

            saCam(miDifusor, False)
            saCam(miDifusorB, False)
            saCam(miLamas, False)
            saCam(miRemate, False)
            saCam(miLG, False)
            saCam(miCarcasa, False)
            pnPA.Visible = False
            chkValvulas.Checked = False
            chkValvulas.Visible = False
            chkBandeja.Visible = False
            chkBandeja.Checked = False
            btnH.Enabled = True
            btnV.Enabled = True

            IniCombo(cmbConexiones, kCmbConexiones, "DISA", " ", 0)
            IniCombo(cmbConAgua, kCmbAgua, "DISA", " ", 0)

            spnVel.Enabled = True
            ' The label is first normalised to the "20" text so that DISA-601, DISA-H and DISA-360
            ' can swap it to "15". For example, after DISA-601 the label holds "15", and choosing
            ' DISA-300 puts "20" back.
            lblAtenuacion.Text = lblAtenuacion.Text.Replace("15", "20")
            '++++++++++++++++++++++++++++
            Select Case cmbModelo.SelectedItem
                Case "DISA-300"
                    IniCombo(cmbDiametroConex, kCmbDiametro, "DISA", " ", 0)
                    IniCombo(cmbToberas, kCmbToberas, "DISA", " ", 0)
                    IniCombo(txtL, kCmbLongitud, "DISA", " ", 0)
                    IniCombo(cmbLama, kCmbLama, "DISA", " ", 2)
                    IniCombo(cmbDifusor, kCmbDifusor, "DISA", " ", 0)
                    IniCombo(cmbRemate, kCmbRemate, "DISA", " ", 0)
                    IniCombo(cmbPosCarcasa, kCmbPosCarcasa, "DISA", " ", 0)
                    saCam(miLamas, True)
                    saCam(miDifusor, True)
                    saCam(miRemate, True)
                    saCam(miLG, True)
                    saCam(miCarcasa, True)
                    btnH.Checked = True

                    pnDifusor.Visible = True


                Case "DISA-601"
                    IniCombo(cmbDiametroConex, kCmbDiametro, "DISA", " ", 0)
                    IniCombo(cmbToberas, kCmbToberas601360B, "DISA", " ", 0)
                    IniCombo(txtL, kCmbLongitud, "DISA", " ", 0)
                    IniCombo(cmbLama, kCmbLama, "DISA", " ", 2)
                    IniCombo(cmbDifusor, kCmbDifusor, "DISA", " ", 0)
                    IniCombo(cmbRemate, kCmbRemate, "DISA", " ", 0)
                    IniCombo(cmbPosCarcasa, kCmbPosCarcasa, "DISA", " ", 0)
                    saCam(miLamas, True)
                    saCam(miDifusor, True)
                    saCam(miRemate, True)
                    saCam(miLG, True)
                    saCam(miCarcasa, True)
                    btnH.Checked = True

                    pnDifusor.Visible = True
                    lblAtenuacion.Text = lblAtenuacion.Text.Replace("20", "15")

                Case "DISA-W"
                    IniCombo(cmbDiametroConex, kCmbDiametro, "DISA", " ", 0)
                    IniCombo(cmbToberas, kCmbToberas, "DISA", " ", 0)
                    IniCombo(txtL, kCmbLongitud, "DISA", " ", 0)
                    IniCombo(cmbLama, kCmbLama, "DISA", " ", 2)
                    IniCombo(cmbDifusor, kCmbDifusor, "DISA", " ", 0)
                    IniCombo(cmbRemate, kCmbRemate, "DISA", " ", 0)
                    IniCombo(cmbPosCarcasa, kCmbPosCarcasa, "DISA", " ", 0)
                    saCam(miLamas, True)
                    saCam(miDifusor, True)
                    saCam(miRemate, True)
                    saCam(miLG, True)
                    saCam(miCarcasa, True)
                    btnH.Checked = True
                    ' DISA-W, DISA-H and DISA-B lock the unit to horizontal by disabling btnV; for
                    ' these models conex picks its air list without looking at btnV.
                    btnV.Enabled = False

                    pnDifusor.Visible = True
                    chkBandeja.Visible = True
                    chkBandeja.Checked = False


                Case "DISA-H"
                    IniCombo(cmbDiametroConex, kCmbDiametro, "DISA", " ", 0)
                    IniCombo(cmbToberas, kCmbToberasH, "DISA", " ", 0)
                    IniCombo(txtL, kCmbLongitudH, "DISA", " ", 0)

                    btnH.Checked = True
                    btnV.Enabled = False

                    pnPA.Visible = True
                    chkCAB.Checked = False
                    chkCZU.Checked = False
                    lblAtenuacion.Text = lblAtenuacion.Text.Replace("20", "15")

                ' DISA-B is the only case that uses kCmbDifusorB with miDifusorB and shows
                ' chkValvulas. It also freezes spnVel, and it loads no lama or remate lists.
                Case "DISA-B"
                    IniCombo(cmbDiametroConex, kCmbDiametro360B, "DISA", " ", 0)
                    IniCombo(cmbToberas, kCmbToberas601360B, "DISA", " ", 0)
                    IniCombo(txtL, kCmbLongitudB, "DISA", " ", 0)
                    IniCombo(cmbPosCarcasa, kCmbPosCarcasa, "DISA", " ", 0)
                    IniCombo(cmbDifusor, kCmbDifusorB, "DISA", " ", 0)
                    saCam(miDifusorB, True)
                    saCam(miLG, True)
                    saCam(miCarcasa, True)

                    btnH.Checked = True
                    btnV.Enabled = False

                    chkValvulas.Visible = True

                    pnDifusor.Visible = True
                    spnVel.Enabled = False

                Case "DISA-360"
                    IniCombo(cmbDiametroConex, kCmbDiametro360B, "DISA", " ", 0)
                    IniCombo(cmbToberas, kCmbToberas601360B, "DISA", " ", 0)
                    IniCombo(txtL, kCmbLongitud360, "DISA", " ", 0)
                    IniCombo(cmbLama, kCmbLama, "DISA", " ", 2)
                    IniCombo(cmbDifusor, kCmbDifusor, "DISA", " ", 0)
                    saCam(miDifusor, True)
                    saCam(miLamas, True)
                    ' The wider box is moved left by 30 so its right edge stays where it was:
                    ' 190+58 and 160+88 both give 248.
                    txtL.Size = New Size(88, 20)
                    txtL.Location = New Point(160, 185)

                    btnH.Checked = True

                    pnDifusor.Visible = True
                    lblAtenuacion.Text = lblAtenuacion.Text.Replace("20", "15")

            End Select

            ' StartsWith is a .NET method and is not affected by Option Compare Text, so this test
            ' is case-sensitive. For every model other than DISA-300, txtLpa is zeroed so a stale
            ' value is not kept while its panel is hidden.
            If cmbModelo.SelectedItem.ToString.StartsWith("DISA-300") Then
                pnLpa.Visible = True
                lblL1.Visible = False
            Else
                pnLpa.Visible = False
                lblL1.Visible = True
                txtLpa.Text = 0
            End If


            msjTotal.Text = ""
            msjFiltro.Text = ""
            FiltroNo()
            ' clear_Ficha and limitesForm run only after all combos are filled, so the limits come
            ' from the new model's lists.
            clear_Ficha()
            limitesForm()

            Botonera.BontonClick(spnInicio.Tag)
            txtPs.Focus()

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub


    ''' <summary>
    ''' Recomputes the form limits whenever the selection this handler is attached to changes.
    ''' </summary>
    Private Sub txt_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        limitesForm()
    End Sub

    ''' <summary>
    ''' Clicking a list steps it to the next item and wraps to the first. For example, with 3 items
    ''' at index 2, 2+1 equals Count, so the index goes back to 0. Both lists then refresh the
    ''' limits; sender is late-bound.
    ''' </summary>
    Private Sub lst_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstL.Click, lstD.Click
        If sender.SelectedIndex + 1 = sender.Items.Count Then
            sender.SelectedIndex = 0
        Else
            sender.SelectedIndex += 1
        End If
        limitesForm()
    End Sub

#End Region

#Region " Grados "

    ''' <summary>
    ''' Flipping btnR1 first forces a Checked change, and through btnR12_CheckedChanged that change
    ''' redraws the picture even when the model picks the same slot button again.
    ''' </summary>
    Sub ranuras(modelo As String)
        '**** ranuras posibles por modelo *************************
        saCam(miRanuras, True)
        btnR1.Enabled = True
        btnR2.Enabled = True
        btnR1.Checked = Not btnR1.Checked

        Select Case modelo
            Case "DISA-300"
                btnR1.Enabled = True
                btnR1.PerformClick()
            Case "DISA-601"
                btnR1.Enabled = False
                btnR2.Checked = True
                btnR2.PerformClick()
                '** (601 de 1 y 2 es el mismo marco) ***************
            Case "DISA-W", "DISA-H", "DISA-B"
                btnR1.Checked = True
                btnR2.Enabled = False
                btnR1.PerformClick()

            ' DISA-360 chooses slot 1 like the W, H and B models, then turns miRanuras back off
            ' with saCam.
            Case "DISA-360"
                btnR1.Checked = True
                btnR2.Enabled = False
                btnR1.PerformClick()
                saCam(miRanuras, False)
        End Select

    End Sub

    Private Sub btnR12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnR1.CheckedChanged, btnR2.CheckedChanged
        revisadibujos()
    End Sub

#End Region

#Region " Calculo "

    ''' <summary>
    ''' Builds a resource name from the model, "H" or "HT" depending on btnT2, "1" or "2" depending
    ''' on btnR1, and the use. Any use index other than 0 or 1, including no selection, gives
    ''' "friocalor". For example, DISA-601 with btnT2 checked, btnR2 and use 1 gives
    ''' "DISA-601H2calor", which is then looked up as "DISA601H2calor".
    ''' </summary>
    Sub revisadibujos()

        Dim nombre As String = cmbModelo.SelectedItem
        nombre &= IIf(btnT2.Checked, "H", "HT")
        nombre &= IIf(btnR1.Checked, "1", "2")
        nombre &= IIf(cmbUso.SelectedIndex = 0, "frio", IIf(cmbUso.SelectedIndex = 1, "calor", "friocalor"))

        picDibu.Image = rm.GetObject(nombre.Replace("-", ""))
        picDibu.SizeMode = PictureBoxSizeMode.CenterImage

    End Sub

    ''' <summary>
    ''' Does nothing while cmbConexiones is empty; non-numeric text makes CInt throw. The model
    ''' tests come before the generic 1 and 2 branches, so W/H/B and 360 never reach them. A count
    ''' other than 1 or 2 leaves cmbConAire as it was.
    ''' </summary>
    Sub conex()
        If cmbConexiones.Text <> "" Then
            If ((cmbModelo.SelectedItem = "DISA-W" Or cmbModelo.SelectedItem = "DISA-H" Or cmbModelo.SelectedItem = "DISA-B") AndAlso CInt(cmbConexiones.Text) = 1) Then
                IniCombo(cmbConAire, kcmbConAireC1Hwh, "DISA", " ", 0)
            ElseIf ((cmbModelo.SelectedItem = "DISA-W" Or cmbModelo.SelectedItem = "DISA-H" Or cmbModelo.SelectedItem = "DISA-B") AndAlso CInt(cmbConexiones.Text) = 2) Then
                IniCombo(cmbConAire, kcmbConAireC2Hwh, "DISA", " ", 0)
            ElseIf cmbModelo.SelectedItem = "DISA-360" AndAlso CInt(cmbConexiones.Text) = 1 Then
                IniCombo(cmbConAire, If(btnV.Checked, kcmbConAireC1V360, kcmbConAireC1H360), "DISA", " ", 0)
            ElseIf cmbModelo.SelectedItem = "DISA-360" AndAlso CInt(cmbConexiones.Text) = 2 Then
                IniCombo(cmbConAire, If(btnV.Checked, kcmbConAireC2V360, kcmbConAireC2H360), "DISA", " ", 0)
            ElseIf CInt(cmbConexiones.Text) = 1 Then
                IniCombo(cmbConAire, If(btnV.Checked, kcmbConAireC1V, kcmbConAireC1H), "DISA", " ", 0)
            ElseIf CInt(cmbConexiones.Text) = 2 Then
                IniCombo(cmbConAire, If(btnV.Checked, kcmbConAireC2V, kcmbConAireC2H), "DISA", " ", 0)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Use index 0 enables only the _F fields and index 1 only the _C fields; both force btnT2 and
    ''' disable btnT4. Index 2 enables both sides and checks btnT4 but leaves btnT2 selectable. The
    ''' HR and PR fields exist only on the _F side, and any other index changes nothing.
    ''' </summary>
    Sub CalorFrio()
        If cmbUso.SelectedIndex = 0 Then
            btnT2.Enabled = True
            btnT2.Checked = True
            btnT4.Enabled = False

            txtT1_F.Enabled = True
            txtT2_F.Enabled = True
            txtTw_F.Enabled = True
            txtVw_F.Enabled = True
            txtHR_f.Enabled = True
            txtPR_f.Enabled = True

            txtT1_C.Enabled = False
            txtT2_C.Enabled = False
            txtTw_C.Enabled = False
            txtVw_C.Enabled = False
        ElseIf cmbUso.SelectedIndex = 1 Then
            btnT2.Enabled = True
            btnT2.Checked = True
            btnT4.Enabled = False

            txtT1_F.Enabled = False
            txtT2_F.Enabled = False
            txtTw_F.Enabled = False
            txtVw_F.Enabled = False
            txtHR_f.Enabled = False
            txtPR_f.Enabled = False

            txtT1_C.Enabled = True
            txtT2_C.Enabled = True
            txtTw_C.Enabled = True
            txtVw_C.Enabled = True

        ElseIf cmbUso.SelectedIndex = 2 Then
            btnT4.Enabled = True
            btnT4.Checked = True
            btnT2.Enabled = True
            txtT1_F.Enabled = True
            txtT2_F.Enabled = True
            txtTw_F.Enabled = True
            txtVw_F.Enabled = True
            txtHR_f.Enabled = True
            txtPR_f.Enabled = True

            txtT1_C.Enabled = True
            txtT2_C.Enabled = True
            txtTw_C.Enabled = True
            txtVw_C.Enabled = True

        End If
    End Sub

    Private Sub cmbCalculo_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCalculo.SelectedIndexChanged
        caudal_dif()
    End Sub

    ''' <summary>
    ''' Every flow and temperature-difference box is first disabled and zeroed, then only the boxes
    ''' for the current calculation mode and use are re-enabled with defaults. Mode 0 seeds flows
    ''' (250 cold, 150 heat), and any other mode seeds differences of 3. In mixed use with btnT2
    ''' checked, only the cold side is seeded. The "#0.0" format uses the current culture's decimal
    ''' separator, so 3 becomes "3.0" or "3,0".
    ''' </summary>
    Private Sub caudal_dif()

        txtATw_F.Enabled = False
        txtATw_F.Text = 0.ToString("#0.0")
        txtATw_C.Enabled = False
        txtATw_C.Text = 0.ToString("#0.0")
        txtVw_F.Enabled = False
        txtVw_F.Text = 0.ToString("#0")
        txtVw_C.Enabled = False
        txtVw_C.Text = 0.ToString("#0")


        If cmbCalculo.SelectedIndex = 0 Then
            If cmbUso.SelectedIndex = 0 Then
                txtVw_F.Enabled = True
                txtVw_F.Text = 250.ToString("#0")
            End If
            If cmbUso.SelectedIndex = 1 Then
                txtVw_C.Enabled = True
                txtVw_C.Text = 150.ToString("#0")
            End If
            If cmbUso.SelectedIndex = 2 Then
                If btnT2.Checked Then
                    txtVw_F.Enabled = True
                    txtVw_F.Text = 250.ToString("#0")

                Else
                    txtVw_F.Enabled = True
                    txtVw_F.Text = 250.ToString("#0")
                    txtVw_C.Enabled = True
                    txtVw_C.Text = 150.ToString("#0")
                End If
            End If
        Else
            If cmbUso.SelectedIndex = 0 Then
                txtATw_F.Enabled = True
                txtATw_F.Text = 3.ToString("#0.0")
            End If
            If cmbUso.SelectedIndex = 1 Then
                txtATw_C.Enabled = True
                txtATw_C.Text = 3.ToString("#0.0")
            End If
            If cmbUso.SelectedIndex = 2 Then
                If btnT2.Checked Then
                    txtATw_F.Enabled = True
                    txtATw_F.Text = 3.ToString("#0.0")
                Else
                    txtATw_F.Enabled = True
                    txtATw_F.Text = 3.ToString("#0.0")
                    txtATw_C.Enabled = True
                    txtATw_C.Text = 3.ToString("#0.0")
                End If
            End If

        End If


    End Sub


    ''' <summary>
    ''' Any lama other than "OL" (compared case-insensitively) shows message 8804 from
    ''' superFrm.textosTB but keeps the selection the user made.
    ''' </summary>
    Private Sub cmbLama_Changed(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLama.SelectedIndexChanged
        If cmbLama.SelectedItem <> "OL" Then
            msgError(SacaError("8804", superFrm.textosTB))
        End If
    End Sub

#End Region

#Region " Visor Html "

    ''' <summary>
    ''' A file that does not exist is not passed to the browser. Unlike ReseteaModelo, errors here
    ''' are shown with msgError instead of rethrown, and other exceptions are tagged with MsgAnexo
    ''' "Configurador" first.
    ''' </summary>
    Private Sub Navegar(ByVal archivo As String)
        Try
            visorHtml.Navigate(If(File.Exists(archivo), archivo, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

End Class
