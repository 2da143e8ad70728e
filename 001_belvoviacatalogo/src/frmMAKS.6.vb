' Fills and checks the numeric inputs of this form and shows the progress of a calculation that
' iModel reports. lanzame copies a DataRow into the combos and text boxes and then calls Calcula
' with the row's NUMCELDAS value. fichaRevisada first calls limitesForm to copy iModel's
' minimum/maximum pairs onto the text boxes, then checks each field and throws on the first one
' that fails. While a calculation runs, TimerFired mirrors iModel's counters on the status strip,
' and both the stop button and Ctrl+C end up setting iModel.corta, the flag the form shares with
' the model. Text compared with numbers below is converted to a number, so Option Compare Text
' only affects string-to-string comparisons.
Option Compare Text

Partial Public Class frmMAKS
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Checks the fields in a fixed order and throws on the first failure after moving focus to
    ''' that box, so the caller sees one error at a time. The message is SacaError("5201",
    ''' textosTB), then a field tag, then the box's limiteText. Limits are reloaded from iModel on
    ''' every call.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' Sets limiteMinimo and limiteMaximo on every box checked below, before any
            ' LimitesMira call in this method.
            limitesForm()
            '-------------------------------------------
            'Verificamos los campos obligatorios
            '-------------------------------------------
            If txt63i.Text = "" Then txt63i.Text = 0
            If txt125i.Text = "" Then txt125i.Text = 0
            If txt250i.Text = "" Then txt250i.Text = 0
            If txt500i.Text = "" Then txt500i.Text = 0
            If txt1000i.Text = "" Then txt1000i.Text = 0
            If txt2000i.Text = "" Then txt2000i.Text = 0
            If txt4000i.Text = "" Then txt4000i.Text = 0
            If txt8000i.Text = "" Then txt8000i.Text = 0
            If txtPOI.Text = "" Then txtPOI.Text = 0
            '-----------------------------------------------------------
            If txt63AT.Text = "" Then txt63AT.Text = 0
            If txt125AT.Text = "" Then txt125AT.Text = 0
            If txt250AT.Text = "" Then txt250AT.Text = 0
            If txt500AT.Text = "" Then txt500AT.Text = 0
            If txt1000AT.Text = "" Then txt1000AT.Text = 0
            If txt2000AT.Text = "" Then txt2000AT.Text = 0
            If txt4000AT.Text = "" Then txt4000AT.Text = 0
            If txt8000AT.Text = "" Then txt8000AT.Text = 0
            '----------------------------------------------------------
            If txtB.Text = "" Then txtB.Text = 0
            If txtH.Text = "" Then txtH.Text = 0
            If txtVc.Text = "" Then txtVc.Text = 0
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVs.Text = "" Then txtVs.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwa.Text = "" Then txtLwa.Text = 0
            '----------------------------------------------------------
            If txt63i.Text > 0 Then If Not txt63i.LimitesMira() Then txt63i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F63 " + vbCrLf + vbCrLf + txt63i.limiteText)
            If txt125i.Text > 0 Then If Not txt125i.LimitesMira() Then txt125i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F125" + vbCrLf + vbCrLf + txt125i.limiteText)
            If txt250i.Text > 0 Then If Not txt250i.LimitesMira() Then txt250i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F250" + vbCrLf + vbCrLf + txt250i.limiteText)
            If txt500i.Text > 0 Then If Not txt500i.LimitesMira() Then txt500i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F500" + vbCrLf + vbCrLf + txt500i.limiteText)
            If txt1000i.Text > 0 Then If Not txt1000i.LimitesMira() Then txt1000i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F1000" + vbCrLf + vbCrLf + txt1000i.limiteText)
            If txt2000i.Text > 0 Then If Not txt2000i.LimitesMira() Then txt2000i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F2000" + vbCrLf + vbCrLf + txt2000i.limiteText)
            If txt4000i.Text > 0 Then If Not txt4000i.LimitesMira() Then txt4000i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F4000" + vbCrLf + vbCrLf + txt4000i.limiteText)
            If txt8000i.Text > 0 Then If Not txt8000i.LimitesMira() Then txt8000i.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F8000" + vbCrLf + vbCrLf + txt8000i.limiteText)
            ' Same rule for txtPOI, but the message names the field with lblBuscado's current
            ' caption instead of a fixed tag.
            If txtPOI.Text > 0 Then If Not txtPOI.LimitesMira() Then txtPOI.Focus() : Throw New Exception(SacaError("5201", textosTB) + " " + lblBuscado.Text + vbCrLf + vbCrLf + txtPOI.limiteText)
            '-----------------------------------------------------------
            If txt63AT.Text > 0 Then If Not txt63AT.LimitesMira() Then txt63AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F63 " + vbCrLf + vbCrLf + txt63AT.limiteText)
            ' These AT checks follow the same zero-skips rule with FreLim bounds; their tags
            ' repeat F63 to F8000, so only the focused box tells the two groups apart.
            If txt125AT.Text > 0 Then If Not txt125AT.LimitesMira() Then txt125AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F125" + vbCrLf + vbCrLf + txt125AT.limiteText)
            If txt250AT.Text > 0 Then If Not txt250AT.LimitesMira() Then txt250AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F250" + vbCrLf + vbCrLf + txt250AT.limiteText)
            If txt500AT.Text > 0 Then If Not txt500AT.LimitesMira() Then txt500AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F500" + vbCrLf + vbCrLf + txt500AT.limiteText)
            If txt1000AT.Text > 0 Then If Not txt1000AT.LimitesMira() Then txt1000AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F1000" + vbCrLf + vbCrLf + txt1000AT.limiteText)
            If txt2000AT.Text > 0 Then If Not txt2000AT.LimitesMira() Then txt2000AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F2000" + vbCrLf + vbCrLf + txt2000AT.limiteText)
            If txt4000AT.Text > 0 Then If Not txt4000AT.LimitesMira() Then txt4000AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F4000" + vbCrLf + vbCrLf + txt4000AT.limiteText)
            If txt8000AT.Text > 0 Then If Not txt8000AT.LimitesMira() Then txt8000AT.Focus() : Throw New Exception(SacaError("5201", textosTB) + " F8000" + vbCrLf + vbCrLf + txt8000AT.limiteText)
            ' and compare it to conditions 1 To 4 
            Select Case cmbCalculo.SelectedValue
                Case 1
                    ' OrElse short-circuits, so LimitesMira is consulted only when the value is
                    ' non-zero; both failures give the same message.
                    If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira Then txtVzu.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Vzu " + vbCrLf + vbCrLf + txtVzu.limiteText)
                Case 2
                    If txtVs.Text = 0 OrElse Not txtVs.LimitesMira Then txtVs.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Vs " + vbCrLf + vbCrLf + txtVs.limiteText)
                Case 3
                    If txtApt.Text = 0 OrElse Not txtApt.LimitesMira Then txtApt.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Apt " + vbCrLf + vbCrLf + txtApt.limiteText)
                Case 4
                    If txtLwa.Text = 0 OrElse Not txtLwa.LimitesMira Then txtLwa.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Lwa " + vbCrLf + vbCrLf + txtLwa.limiteText)
                ' Any other value, including Nothing, makes all four optional and range-checks
                ' only those above zero.
                Case Else
                    If txtVzu.Text > 0 Then If Not txtVzu.LimitesMira Then txtVzu.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Vzu " + vbCrLf + vbCrLf + txtVzu.limiteText)
                    If txtVs.Text > 0 Then If Not txtVs.LimitesMira Then txtVs.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Vs " + vbCrLf + vbCrLf + txtVs.limiteText)
                    If txtApt.Text > 0 Then If Not txtApt.LimitesMira() Then txtApt.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Apt " + vbCrLf + vbCrLf + txtApt.limiteText)
                    If txtLwa.Text > 0 Then If Not txtLwa.LimitesMira() Then txtLwa.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Lwa " + vbCrLf + vbCrLf + txtLwa.limiteText)
            End Select
            ' B, H and Vc are optional in every mode and checked only when above zero.
            If txtB.Text > 0 Then If Not txtB.LimitesMira() Then txtB.Focus() : Throw New Exception(SacaError("5201", textosTB) + " B " + vbCrLf + vbCrLf + txtB.limiteText)
            If txtH.Text > 0 Then If Not txtH.LimitesMira() Then txtH.Focus() : Throw New Exception(SacaError("5201", textosTB) + " H " + vbCrLf + vbCrLf + txtH.limiteText)
            If txtVc.Text > 0 Then If Not txtVc.LimitesMira() Then txtVc.Focus() : Throw New Exception(SacaError("5201", textosTB) + " Vc " + vbCrLf + vbCrLf + txtVc.limiteText)
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' In every limit array index 0 is the minimum and index 1 the maximum. The nine i boxes,
    ''' including txtPOI, share RiLim and the eight AT boxes share FreLim, so changing either array
    ''' moves a whole group's bounds.
    ''' </summary>
    Private Sub limitesForm()
        Try
            '-----------------------------------
            'Limites textBoxs Conjunto
            '-----------------------------------
            txt63i.limiteMinimo = iModel.RiLim(0)
            txt125i.limiteMinimo = iModel.RiLim(0)
            txt250i.limiteMinimo = iModel.RiLim(0)
            txt500i.limiteMinimo = iModel.RiLim(0)
            txt1000i.limiteMinimo = iModel.RiLim(0)
            txt2000i.limiteMinimo = iModel.RiLim(0)
            txt4000i.limiteMinimo = iModel.RiLim(0)
            txt8000i.limiteMinimo = iModel.RiLim(0)
            txtPOI.limiteMinimo = iModel.RiLim(0)
            '--------------------------------------
            txt63i.limiteMaximo = iModel.RiLim(1)
            txt125i.limiteMaximo = iModel.RiLim(1)
            txt250i.limiteMaximo = iModel.RiLim(1)
            txt500i.limiteMaximo = iModel.RiLim(1)
            txt1000i.limiteMaximo = iModel.RiLim(1)
            txt2000i.limiteMaximo = iModel.RiLim(1)
            txt4000i.limiteMaximo = iModel.RiLim(1)
            txt8000i.limiteMaximo = iModel.RiLim(1)
            txtPOI.limiteMaximo = iModel.RiLim(1)
            '-----------------------------------
            'Limites textBoxs AT
            '-----------------------------------
            txt63AT.limiteMinimo = iModel.FreLim(0)
            txt125AT.limiteMinimo = iModel.FreLim(0)
            txt250AT.limiteMinimo = iModel.FreLim(0)
            txt500AT.limiteMinimo = iModel.FreLim(0)
            txt1000AT.limiteMinimo = iModel.FreLim(0)
            txt2000AT.limiteMinimo = iModel.FreLim(0)
            txt4000AT.limiteMinimo = iModel.FreLim(0)
            txt8000AT.limiteMinimo = iModel.FreLim(0)
            '--------------------------------------
            txt63AT.limiteMaximo = iModel.FreLim(1)
            txt125AT.limiteMaximo = iModel.FreLim(1)
            txt250AT.limiteMaximo = iModel.FreLim(1)
            txt500AT.limiteMaximo = iModel.FreLim(1)
            txt1000AT.limiteMaximo = iModel.FreLim(1)
            txt2000AT.limiteMaximo = iModel.FreLim(1)
            txt4000AT.limiteMaximo = iModel.FreLim(1)
            txt8000AT.limiteMaximo = iModel.FreLim(1)
            '--------------------------------------
            'Limites textBoxs Varios
            '--------------------------------------
            txtB.limiteMinimo = iModel.bLim(0)
            txtB.limiteMaximo = iModel.bLim(1)
            txtH.limiteMinimo = iModel.hLim(0)
            txtH.limiteMaximo = iModel.hLim(1)
            txtVzu.limiteMinimo = iModel.VzuLim(0)
            txtVzu.limiteMaximo = iModel.VzuLim(1)
            txtVs.limiteMinimo = iModel.VsLim(0)
            txtVs.limiteMaximo = iModel.VsLim(1)
            txtApt.limiteMinimo = iModel.AptLim(0)
            txtApt.limiteMaximo = iModel.AptLim(1)
            txtLwa.limiteMinimo = iModel.LwaLim(0)
            txtLwa.limiteMaximo = iModel.LwaLim(1)
            txtVc.limiteMinimo = iModel.VcLim(0)
            txtVc.limiteMaximo = iModel.VcLim(1)
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Brings this form to the front and gives it keyboard focus.
    ''' </summary>
    Public Sub cierratodo()
        Activate()
        Focus()
    End Sub
    ''' <summary>
    ''' Has no Try, so a missing column or a value CInt/CDbl cannot convert is raised to the caller
    ''' before Calcula is called; a DBNull column becomes an empty string, which CInt rejects.
    ''' </summary>
    Public Overloads Sub lanzame(ByVal laLinea As DataRow)
        ' Rows whose table has a CODIGO column supply TIPO, MATERIAL and PERFIL; other rows supply
        ' only MODELO, which goes to cmbTipo and leaves the material and profile combos as they
        ' were.
        If laLinea.Table.Columns.Contains("CODIGO") Then
            cmbTipo.SelectedValue = laLinea("TIPO").ToString
            cmbMaterial.SelectedValue = laLinea("MATERIAL").ToString
            cmbPerfil.SelectedValue = laLinea("PERFIL").ToString
        Else
            cmbTipo.SelectedValue = laLinea("MODELO")
        End If
        ' B and H get a group separator, e.g. 12500 shows as "12,500" in a culture that groups
        ' with commas.
        txtB.Text = Format(CInt(laLinea("BASE").ToString), "#,##0")
        txtH.Text = Format(CInt(laLinea("ALTURA").ToString), "#,##0")
        ' LONGITUD is set as the combo's text, not its selected value.
        cmbL.Text = CInt(laLinea("LONGITUD"))
        ' When the five values add up to more than zero, mode index 0 is selected and only Vzu and
        ' Lwa are copied to their boxes; e.g. VZU=30 with the rest 0 gives 30 and index 0, while
        ' all zeros give 0 and index 4.
        If CInt(laLinea("VZU").ToString) + _
           CInt(laLinea("VS").ToString) + _
           CInt(laLinea("VC").ToString) + _
           CInt(laLinea("APT").ToString) + _
           CInt(laLinea("LWA").ToString) > 0 Then
            cmbCalculo.SelectedIndex = 0
            txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            ' LWA goes through CDbl and "#0", so decimals are rounded for display, e.g. 87.6 shows
            ' as "88"; in the sum above it went through CInt.
            txtLwa.Text = Format(CDbl(laLinea("LWA").ToString), "#0")
        Else
            cmbCalculo.SelectedIndex = 4
        End If

        ' The eight F…ri columns fill the i boxes as whole numbers without grouping, e.g. 42.4
        ' shows as "42"; the AT boxes and txtPOI are left unchanged.
        txt63i.Text = Format(CDbl(laLinea("F63ri").ToString), "#0")
        txt125i.Text = Format(CDbl(laLinea("F125ri").ToString), "#0")
        txt250i.Text = Format(CDbl(laLinea("F250ri").ToString), "#0")
        txt500i.Text = Format(CDbl(laLinea("F500ri").ToString), "#0")
        txt1000i.Text = Format(CDbl(laLinea("F1000ri").ToString), "#0")
        txt2000i.Text = Format(CDbl(laLinea("F2000ri").ToString), "#0")
        txt4000i.Text = Format(CDbl(laLinea("F4000ri").ToString), "#0")
        txt8000i.Text = Format(CDbl(laLinea("F8000ri").ToString), "#0")

        ' Called only after every box and combo has been filled from the row.
        Calcula(CInt(laLinea("NUMCELDAS").ToString))
    End Sub
    ''' <summary>
    ''' Handler for a System.Timers timer tick. A pending Ctrl+C recorded in miTecla becomes
    ''' iModel.corta here, so the keystroke takes effect only on the next tick. The label shows
    ''' iModel.Contador against the bar's Maximum, e.g. "Count,12/40".
    ''' </summary>
    Public Sub TimerFired(ByVal sender As Object, _
                                            ByVal e As System.Timers.ElapsedEventArgs)
        ' Any exception during a tick is discarded, such as setting tsPB.Value above its Maximum,
        ' which the progress bar rejects; the next tick simply tries again.
        Try
            If miTecla Then iModel.corta = True
            tsPB.Value = iModel.Total
            msjTotal.Text = String.Format("Count,{0}/{1}", iModel.Contador, tsPB.Maximum)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Ctrl+C only sets miTecla; that branch reaches End Function without a Return, so the function
    ''' returns False and the key is not marked as handled. Every other key goes to the base class
    ''' unchanged.
    ''' </summary>
    Protected Overloads Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, ByVal keyData As System.Windows.Forms.Keys) As Boolean
        Select Case keyData
            Case Keys.Control Or Keys.C
                miTecla = True
            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)
        End Select
    End Function
    ''' <summary>
    ''' Sets the same flag directly, without waiting for a timer tick.
    ''' </summary>
    Private Sub tsStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tsStop.Click
        iModel.corta = True
    End Sub
End Class
