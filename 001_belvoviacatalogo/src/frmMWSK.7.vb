' Loads a selected DataRow into the form's selection and sound-band inputs, links a progress timer
' and a cancel flag to the running calculation in iModel, and resets the octave-band text boxes.
' lanzame picks one of three load paths from the calling form and the row's CODIGO, then sets
' combos, size boxes and the eight bands. Each band edit re-runs txtRI, so loading or clearing the
' bands also refreshes the dB and dB(A) totals. Ctrl+C and the stop button both set the shared
' miTecla flag, which TimerFired copies into iModel.Corta on every tick.
Option Compare Text

Imports belvovia.controles
Imports belvovia.catalogo.calculo

Partial Public Class frmMWSK
    Inherits frmBaseA

    ''' <summary>
    ''' Fills the form from laLinea in one of three ways: rows from frmProyecto restore a saved
    ''' selection and then run Calcula; rows whose CODIGO contains NBS lock the form to the MB
    ''' execution; any other row gets MWS/MB defaults with minimum sizes.
    ''' </summary>
    Public Sub lanzame(ByVal laLinea As DataRow)

        If llamado.Name = "frmProyecto" Then
            ' A row with a CODIGO column restores TIPO, the execution, material, varnish and frame
            ' as saved. Without that column, the type and execution are inferred from MODELO
            ' alone.
            If laLinea.Table.Columns.Contains("CODIGO") Then
                cmbTipo.SelectedValue = laLinea("TIPO").ToString
                IniCmbEjecucion(laLinea("MODELO").ToString)
                cmbMaterial.SelectedValue = laLinea("MATERIAL").ToString
                cmbBarniz.SelectedValue = laLinea("BARNIZ").ToString
                cmbMarco.SelectedValue = laLinea("MARCO").ToString
            Else
                ' Contains is an ordinary .NET call and stays case-sensitive. As an example, MWK
                ' gives type MWK and execution OB, while MLS gives type MWS and execution LL.
                If laLinea("MODELO").ToString.Contains("K") Then
                    cmbTipo.SelectedValue = "MWK"
                Else
                    cmbTipo.SelectedValue = "MWS"
                End If
                ' Under Option Compare Text this Select Case compares case-insensitively, so "MLs"
                ' also matches MLS. Any model not listed falls to LB.
                Select Case laLinea("MODELO")
                    Case "MWK", "MWS"
                        IniCmbEjecucion("OB")
                    Case "MLK", "MLs"
                        IniCmbEjecucion("LL")
                    Case "MBK", "MBS"
                        IniCmbEjecucion("MB")
                    Case Else
                        IniCmbEjecucion("LB")
                End Select
            End If

            chk100.Checked = False
            chk200.Checked = False
            ' Only the exact value 100 picks the 100 cell. Any other value, including an empty
            ' one, picks 200.
            If laLinea("TAMCELDA").ToString = "100" Then
                chk100.Checked = True
            Else
                chk200.Checked = True
            End If
            If laLinea("AERO").ToString = "A" Then
                chkAero.Checked = True
            Else
                chkAero.Checked = False
            End If

            txtB.Text = Format(CInt(laLinea("BASE").ToString), "#,##0")
            txtH.Text = Format(CInt(laLinea("ALTURA").ToString), "#,##0")
            cmbL.Text = CInt(laLinea("LONGITUD"))

            ' A non-zero sum of the five acoustic inputs selects calculation mode 0 and restores
            ' VZU and LWA. For example, all five at 0 gives a sum of 0 and falls back to mode 4.
            ' Each column must convert with CInt, or this line throws.
            If (CInt(laLinea("VZU").ToString) + CInt(laLinea("VS").ToString) + CInt(laLinea("VC").ToString) + CInt(laLinea("APT").ToString) + CInt(laLinea("LWA").ToString)) > 0 Then
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
                txtLwa.Text = Format(CDbl(laLinea("LWA").ToString), "#0")
            Else
                cmbCalculo.SelectedIndex = 4
            End If

            Origen = laLinea("Origen").ToString

            ' The room bands are restored only when the row records a non-empty Origen. Otherwise
            ' they keep their current values.
            If Origen <> "" Then
                txt63i.Text = Format(CDbl(laLinea("F63ri").ToString), "#0")
                txt125i.Text = Format(CDbl(laLinea("F125ri").ToString), "#0")
                txt250i.Text = Format(CDbl(laLinea("F250ri").ToString), "#0")
                txt500i.Text = Format(CDbl(laLinea("F500ri").ToString), "#0")
                txt1000i.Text = Format(CDbl(laLinea("F1000ri").ToString), "#0")
                txt2000i.Text = Format(CDbl(laLinea("F2000ri").ToString), "#0")
                txt4000i.Text = Format(CDbl(laLinea("F4000ri").ToString), "#0")
                txt8000i.Text = Format(CDbl(laLinea("F8000ri").ToString), "#0")
            End If

            ' Recalculates only after every input above is set, using the stored cell count.
            Calcula(CInt(laLinea("NUMCELDAS").ToString))
        Else
            If laLinea("CODIGO").ToString.Contains("NBS") Then
                ' The first nine characters of CODIGO are kept in NBScode, so CODIGO must be at
                ' least nine characters long. NBSaction and the label mark the form as being in
                ' this mode.
                NBScode = laLinea("CODIGO").ToString.Substring(0, 9)
                NBSaction = True
                lblNBS.Visible = True

                IniCmbTipo()

                IniCmbEjecucion("MB")
                ' Checks whichever item IniCmbEjecucion left selected, so that call has to come
                ' first.
                cmbEjecucion.SetItemChecked(cmbEjecucion.SelectedIndex, True)

                txtB.Text = Format(CInt(laLinea("Bsd").ToString), "#,##0")
                txtH.Text = Format(CInt(laLinea("Hsd").ToString), "#,##0")
                lstB.SelectedIndex = 0
                lstH.SelectedIndex = 0

                cmbCalculo.SelectedValue = "1"
                txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")

                txt63i.Text = Format(CDbl(laLinea("F63").ToString), "#0")
                txt125i.Text = Format(CDbl(laLinea("F125").ToString), "#0")
                txt250i.Text = Format(CDbl(laLinea("F250").ToString), "#0")
                txt500i.Text = Format(CDbl(laLinea("F500").ToString), "#0")
                txt1000i.Text = Format(CDbl(laLinea("F1000").ToString), "#0")
                txt2000i.Text = Format(CDbl(laLinea("F2000").ToString), "#0")
                txt4000i.Text = Format(CDbl(laLinea("F4000").ToString), "#0")
                txt8000i.Text = Format(CDbl(laLinea("F8000").ToString), "#0")

                ' Aero, material, varnish and frame are disabled in this mode, so the user cannot
                ' change them.
                chkAero.Enabled = False
                cmbMaterial.Enabled = False
                cmbBarniz.Enabled = False
                cmbMarco.Enabled = False

                cmbEjecucion.Focus()
            Else
                cmbTipo.SelectedValue = "MWS"
                IniCmbEjecucion("MB")
                ' The AndAlso reads B and H only when both columns exist. When they are absent,
                ' BASE and ALTURA are tried next, and failing that the defaults of 140 and 150 are
                ' used.
                If (laLinea.Table.Columns.Contains("B") And laLinea.Table.Columns.Contains("H")) AndAlso (Not String.IsNullOrEmpty(laLinea("B")) And Not String.IsNullOrEmpty(laLinea("H"))) Then
                    ' Values are raised to minimums of 140 for base and 150 for height. For
                    ' example, B=120 gives 140 and B=2000 gives "2,000". IIf evaluates both
                    ' branches, so B must convert with CInt even when the minimum is used.
                    Me.txtB.Text = IIf(CInt(laLinea("B").ToString) > 140, Format(CInt(laLinea("B").ToString), "#,##0"), 140)
                    Me.txtH.Text = IIf(CInt(laLinea("H").ToString) > 150, Format(CInt(laLinea("H").ToString), "#,##0"), 150)
                    Me.lstB.SelectedIndex = 2
                    Me.lstH.SelectedIndex = 2
                ElseIf (laLinea.Table.Columns.Contains("BASE") And laLinea.Table.Columns.Contains("ALTURA")) AndAlso (Not String.IsNullOrEmpty(laLinea("BASE")) And Not String.IsNullOrEmpty(laLinea("ALTURA"))) Then
                    Me.txtB.Text = IIf(CInt(laLinea("BASE").ToString) > 140, Format(CInt(laLinea("BASE").ToString), "#,##0"), 140)
                    Me.txtH.Text = IIf(CInt(laLinea("ALTURA").ToString) > 150, Format(CInt(laLinea("ALTURA").ToString), "#,##0"), 150)
                    Me.lstB.SelectedIndex = 2
                    Me.lstH.SelectedIndex = 2
                Else
                    Me.txtB.Text = 140
                    Me.txtH.Text = 150
                    Me.lstB.SelectedIndex = 2
                    Me.lstH.SelectedIndex = 2
                End If
                cmbCalculo.SelectedIndex = 0
                txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
                ' StartsWith is case-sensitive. Codes starting with RS, MWK or MWS load the "po"
                ' band columns, and all other codes load the "str" band columns.
                If laLinea("CODIGO").ToString.ToString.StartsWith("RS") Or laLinea("CODIGO").ToString.ToString.StartsWith("MWK") Or laLinea("CODIGO").ToString.ToString.StartsWith("MWS") Then
                    txt63i.Text = Format(CDbl(laLinea("F63po").ToString), "#0")
                    txt125i.Text = Format(CDbl(laLinea("F125po").ToString), "#0")
                    txt250i.Text = Format(CDbl(laLinea("F250po").ToString), "#0")
                    txt500i.Text = Format(CDbl(laLinea("F500po").ToString), "#0")
                    txt1000i.Text = Format(CDbl(laLinea("F1000po").ToString), "#0")
                    txt2000i.Text = Format(CDbl(laLinea("F2000po").ToString), "#0")
                    txt4000i.Text = Format(CDbl(laLinea("F4000po").ToString), "#0")
                    txt8000i.Text = Format(CDbl(laLinea("F8000po").ToString), "#0")
                Else
                    txt63i.Text = Format(CDbl(laLinea("F63str").ToString), "#0")
                    txt125i.Text = Format(CDbl(laLinea("F125str").ToString), "#0")
                    txt250i.Text = Format(CDbl(laLinea("F250str").ToString), "#0")
                    txt500i.Text = Format(CDbl(laLinea("F500str").ToString), "#0")
                    txt1000i.Text = Format(CDbl(laLinea("F1000str").ToString), "#0")
                    txt2000i.Text = Format(CDbl(laLinea("F2000str").ToString), "#0")
                    txt4000i.Text = Format(CDbl(laLinea("F4000str").ToString), "#0")
                    txt8000i.Text = Format(CDbl(laLinea("F8000str").ToString), "#0")
                End If
                cmbEjecucion.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every timer tick. It passes the current miTecla value to iModel.Corta and moves the
    ''' progress bar and count label to the model's Total and Contador. Any exception, such as a
    ''' Total outside the bar's range, is dropped, so that tick is skipped.
    ''' </summary>
    Public Sub TimerFired(sender As Object, e As System.Timers.ElapsedEventArgs)
        Try
            iModel.Corta = miTecla
            tsPB.Value = iModel.Total
            msjTotal.Text = String.Format("Count,{0}/{1}", iModel.Contador, tsPB.Maximum)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Ctrl+C sets the cancel flag and is not passed on to the base class. The function's
    ''' unassigned result stays False, so the key is not reported as handled. All other keys go to
    ''' the base class.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Control Or Keys.C
                miTecla = True
            Case Else
                ProcessCmdKey = MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function

    ''' <summary>
    ''' Sets the model's cancel flag immediately, rather than waiting for the next timer tick to
    ''' copy miTecla.
    ''' </summary>
    Private Sub tsStop_Click(sender As System.Object, e As System.EventArgs) Handles tsStop.Click
        miTecla = True
        iModel.Corta = True
    End Sub

    ''' <summary>
    ''' Each text assignment fires txtRI, so zeroing the eight bands also zeroes the dB and dB(A)
    ''' totals. The final TabIndex values order tabbing from 63 Hz up to 8000 Hz and then to txtPOI.
    ''' </summary>
    Public Sub clearRI()
        Me.txt63i.Text = Format(0, "#0")
        Me.txt125i.Text = Format(0, "#0")
        Me.txt250i.Text = Format(0, "#0")
        Me.txt500i.Text = Format(0, "#0")
        Me.txt1000i.Text = Format(0, "#0")
        Me.txt2000i.Text = Format(0, "#0")
        Me.txt4000i.Text = Format(0, "#0")
        Me.txt8000i.Text = Format(0, "#0")
        Me.txtDBI.Text = Format(0, "##0")
        Me.txtDBAI.Text = Format(0, "##0")
        Me.txtPOI.Text = Format(0, "##0")
        Me.txt63i.TabIndex = 11011
        Me.txt125i.TabIndex = 11012
        Me.txt250i.TabIndex = 11013
        Me.txt500i.TabIndex = 11014
        Me.txt1000i.TabIndex = 11015
        Me.txt2000i.TabIndex = 11016
        Me.txt4000i.TabIndex = 11017
        Me.txt8000i.TabIndex = 11018
        Me.txtPOI.TabIndex = 11019
    End Sub

    ''' <summary>
    ''' One handler for all eight room-band boxes, so the totals are recomputed after every change
    ''' to any band.
    ''' </summary>
    Private Sub txtRI(sender As Object, e As System.EventArgs) Handles txt8000i.TextChanged, txt4000i.TextChanged, txt2000i.TextChanged, txt1000i.TextChanged, txt500i.TextChanged, txt250i.TextChanged, txt125i.TextChanged, txt63i.TextChanged
        Try
            ' Both totals are reset first, so non-numeric band input, or all eight bands at 0,
            ' leaves them at 0.
            txtDBI.Text = 0
            txtDBAI.Text = 0
            If CDbl(txt63i.Text) = 0 AndAlso CDbl(txt125i.Text) = 0 AndAlso CDbl(txt250i.Text) = 0 AndAlso CDbl(txt500i.Text) = 0 AndAlso CDbl(txt1000i.Text) = 0 AndAlso CDbl(txt2000i.Text) = 0 AndAlso CDbl(txt4000i.Text) = 0 AndAlso CDbl(txt8000i.Text) = 0 Then Exit Sub
            ' calGen.DB and calGen.DBA take the eight bands in ascending frequency order, from 63
            ' Hz to 8000 Hz. For example, a single band at 80 with the rest at 0 passes the
            ' all-zero check and is still computed.
            txtDBI.Text = calGen.DB(CDbl(txt63i.Text), CDbl(txt125i.Text), CDbl(txt250i.Text), CDbl(txt500i.Text), CDbl(txt1000i.Text), CDbl(txt2000i.Text), CDbl(txt4000i.Text), CDbl(txt8000i.Text))
            txtDBAI.Text = calGen.DBA(CDbl(txt63i.Text), CDbl(txt125i.Text), CDbl(txt250i.Text), CDbl(txt500i.Text), CDbl(txt1000i.Text), CDbl(txt2000i.Text), CDbl(txt4000i.Text), CDbl(txt8000i.Text))
        Catch ex As Exception
            ' An empty or non-numeric band makes CDbl throw, and the totals are set back to 0.
            txtDBI.Text = 0
            txtDBAI.Text = 0
        End Try
    End Sub

    ''' <summary>
    ''' Resets the eight AT band boxes to 0 and gives them TabIndex values 12011 to 12018. These
    ''' sort after the room-band range, so tabbing moves from 63 Hz to 8000 Hz.
    ''' </summary>
    Public Sub clearAT()
        Me.txt63AT.Text = Format(0, "#0")
        Me.txt125AT.Text = Format(0, "#0")
        Me.txt250AT.Text = Format(0, "#0")
        Me.txt500AT.Text = Format(0, "#0")
        Me.txt1000AT.Text = Format(0, "#0")
        Me.txt2000AT.Text = Format(0, "#0")
        Me.txt4000AT.Text = Format(0, "#0")
        Me.txt8000AT.Text = Format(0, "#0")
        Me.txt63AT.TabIndex = 12011
        Me.txt125AT.TabIndex = 12012
        Me.txt250AT.TabIndex = 12013
        Me.txt500AT.TabIndex = 12014
        Me.txt1000AT.TabIndex = 12015
        Me.txt2000AT.TabIndex = 12016
        Me.txt4000AT.TabIndex = 12017
        Me.txt8000AT.TabIndex = 12018
    End Sub

End Class
