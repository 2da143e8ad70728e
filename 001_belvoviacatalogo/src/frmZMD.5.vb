' Validates, loads and lists the numeric fields of a diffuser selection form. fichaRevisada first
' calls limitesForm, which registers each text box's min/max range from modelos and sets matching
' tooltips. It then treats blank fields as zero, checks each nonzero field against its range, and
' rejects a form where every field is zero. lanzame fills the controls from a project row and then
' runs revisa and Calcula. actSeleccion binds dtDifusores to the grid, and the grid events load
' the current row or offer to store it. Errors of type clsError are rethrown as they are; any
' other exception is wrapped in objError.
Option Compare Text

Imports belvovia.controles

Partial Public Class frmZMD
    Inherits controles.frmBase

    ''' <summary>
    ''' Checks the form's numeric entries before further processing. The first failure moves focus
    ''' to the offending text box and throws, so at most one problem is reported per call.
    ''' </summary>
    Private Sub fichaRevisada()

        Try

            ' Ranges are registered again on every check, so they always follow the current
            ' modelos limits.
            limitesForm()
            ' Blank fields become "0" so the CDbl calls below cannot fail on empty text. Text that
            ' is not numeric still makes CDbl throw, and that error is wrapped into objError by
            ' the generic handler.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwa.Text = "" Then txtLwa.Text = 0
            If txtX.Text = "" Then txtX.Text = 0
            If txtY.Text = "" Then txtY.Text = 0
            If txtVmax.Text = "" Then txtVmax.Text = 0
            If txtAtoH.Text = "" Then txtAtoH.Text = 0
            If txtAtoK.Text = "" Then txtAtoK.Text = 0
            If txtXkr.Text = "" Then txtXkr.Text = 0
            If txtYh.Text = "" Then txtYh.Text = 0
            If txtI.Text = "" Then txtI.Text = 0
            If txtTv.Text = "" Then txtTv.Text = 0

            ' Zero means "not entered", so it skips the range test even when zero lies outside the
            ' range. For example, with a range of 100 to 2000, a Vzu of 0 passes and a Vzu of 50
            ' fails.
            If CDbl(txtVzu.Text) <> 0 Then
                If Not LimitesMira("txtVzu", CDbl(txtVzu.Text), 0, 0) Then
                    txtVzu.Focus()
                    ' The message joins the text for code 5201, the field label, a blank line and
                    ' the range text from LimTex for the same key.
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu " & vbCrLf & vbCrLf & LimTex("txtVzu"))
                End If
            End If
            If CDbl(txtApt.Text) <> 0 Then
                If Not LimitesMira("txtApt", CDbl(txtApt.Text), 0, 0) Then
                    txtApt.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Δpt" & vbCrLf & vbCrLf & LimTex("txtApt"))
                End If
            End If
            If CDbl(txtLwa.Text) <> 0 Then
                If Not LimitesMira("txtLwa", CDbl(txtLwa.Text), 0, 0) Then
                    txtLwa.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Lwa" & vbCrLf & vbCrLf & LimTex("txtLwa"))
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If Not LimitesMira("txtX", CDbl(txtX.Text), 0, 0) Then
                    txtX.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " X" & vbCrLf & vbCrLf & LimTex("txtX"))
                End If
            End If
            If CDbl(txtY.Text) <> 0 Then
                If Not LimitesMira("txtY", CDbl(txtY.Text), 0, 0) Then
                    txtY.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Y" & vbCrLf & vbCrLf & LimTex("txtY"))
                End If
            End If
            If CDbl(txtVmax.Text) <> 0 Then
                If Not LimitesMira("txtVmax", CDbl(txtVmax.Text), 0, 0) Then
                    txtVmax.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vmax" & vbCrLf & vbCrLf & LimTex("txtVmax"))
                End If
            End If
            If CDbl(txtAtoH.Text) <> 0 Then
                If Not LimitesMira("txtAtoh", CDbl(txtAtoH.Text), 0, 0) Then
                    txtAtoH.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Δtoh" & vbCrLf & vbCrLf & LimTex("txtAtoH"))
                End If
            End If
            If CDbl(txtAtoK.Text) <> 0 Then
                If Not LimitesMira("txtAtoK", CDbl(txtAtoK.Text), 0, 0) Then
                    txtAtoK.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Δtok" & vbCrLf & vbCrLf & LimTex("txtAtoK"))
                End If
            End If
            If CDbl(txtXkr.Text) <> 0 Then
                If Not LimitesMira("txtXkr", CDbl(txtXkr.Text), 0, 0) Then
                    txtXkr.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " XKR" & vbCrLf & vbCrLf & LimTex("txtXkr"))
                End If
            End If
            If CDbl(txtYh.Text) <> 0 Then
                If Not LimitesMira("txtYh", CDbl(txtYh.Text), 0, 0) Then
                    txtYh.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Yh" & vbCrLf & vbCrLf & LimTex("txtYh"))
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If Not LimitesMira("txtI", CDbl(txtI.Text), 0, 0) Then
                    txtI.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " I" & vbCrLf & vbCrLf & LimTex("txtI"))
                End If
            End If
            If CDbl(txtTv.Text) <> 0 Then
                If Not LimitesMira("txtTv", CDbl(txtTv.Text), 0, 0) Then
                    txtTv.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Tv" & vbCrLf & vbCrLf & LimTex("txtTv"))
                End If
            End If
            ' Rejects a form where nothing was entered, because every check above let its zero
            ' through. Focus goes back to the first field.
            If CDbl(txtVzu.Text) = 0 And CDbl(txtApt.Text) = 0 And CDbl(txtLwa.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVmax.Text) = 0 And CDbl(txtAtoH.Text) = 0 And CDbl(txtAtoK.Text) = 0 And CDbl(txtXkr.Text) = 0 And CDbl(txtYh.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTv.Text) = 0 Then
                txtVzu.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If
        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Registers the allowed range of each of the twelve fields under its control name. Index 0 of
    ''' each modelos limit pair is read as the minimum and index 1 as the maximum.
    ''' </summary>
    Private Sub limitesForm()

        Try

            ' These pairs are Integer, so the Vzu, Apt and Lwa bounds are converted to whole
            ' numbers on assignment; the other nine pairs keep decimals.
            Dim iMin, iMax As Integer
            Dim dmin, dmax As Integer
            Dim lwaMin, lwaMax As Integer
            Dim xMin, xMax As Double
            Dim yMin, yMax As Double
            Dim vmaxMin, vmaxMax As Double
            Dim athMin, athMax As Double
            Dim atkMin, atkMax As Double
            Dim xkrMin, xkrMax As Double
            Dim yhMin, yhMax As Double
            Dim iLimMin, iLimMax As Double
            Dim tvMin, tvMax As Double

            iMin = modelos.VZULim(0)
            iMax = modelos.VZULim(1)

            dmin = modelos.AptLim(0)
            dmax = modelos.AptLim(1)
            lwaMin = modelos.LwaLim(0)
            lwaMax = modelos.LwaLim(1)
            xMin = modelos.XLim(0)
            xMax = modelos.XLim(1)
            yMin = modelos.YLim(0)
            yMax = modelos.YLim(1)
            vmaxMin = modelos.VmaxLim(0)
            vmaxMax = modelos.VmaxLim(1)
            athMin = modelos.AthLim(0)
            athMax = modelos.AthLim(1)
            atkMin = modelos.AtkLim(0)
            atkMax = modelos.AtkLim(1)
            xkrMin = modelos.XkrLim(0)
            xkrMax = modelos.XkrLim(1)
            yhMin = modelos.YhLim(0)
            yhMax = modelos.YhLim(1)
            iLimMin = modelos.ILim(0)
            iLimMax = modelos.ILim(1)
            tvMin = modelos.TvLim(0)
            tvMax = modelos.TvLim(1)

            ' The last argument is the range text built from the same bounds. With bounds 100 and
            ' 2000 it reads ">=100;<=2000".
            LimitesAdd("txtVzu", iMin, iMax, ">=" & iMin & ";<=" & iMax)
            LimitesAdd("txtApt", dmin, dmax, ">=" & dmin & ";<=" & dmax)
            LimitesAdd("txtLwa", lwaMin, lwaMax, ">=" & lwaMin & ";<=" & lwaMax)
            LimitesAdd("txtX", CDbl(xMin), CDbl(xMax), ">=" & xMin & ";<=" & xMax)
            LimitesAdd("txtY", CDbl(yMin), CDbl(yMax), ">=" & yMin & ";<=" & yMax)
            LimitesAdd("txtVmax", CDbl(vmaxMin), CDbl(vmaxMax), ">=" & vmaxMin & ";<=" & vmaxMax)
            LimitesAdd("txtAtoH", CDbl(athMin), CDbl(athMax), ">=" & athMin & ";<=" & athMax)
            LimitesAdd("txtAtoK", CDbl(atkMin), CDbl(atkMax), ">=" & atkMin & ";<=" & atkMax)
            LimitesAdd("txtXkr", CDbl(xkrMin), CDbl(xkrMax), ">=" & xkrMin & ";<=" & xkrMax)
            LimitesAdd("txtYh", CDbl(yhMin), CDbl(yhMax), ">=" & yhMin & ";<=" & yhMax)
            LimitesAdd("txtI", CDbl(iLimMin), CDbl(iLimMax), ">=" & iLimMin & ";<=" & iLimMax)
            LimitesAdd("txtTv", CDbl(tvMin), CDbl(tvMax), ">=" & tvMin & ";<=" & tvMax)

            ' Each tooltip shows the range text stored just above, so LimitesAdd must run before
            ' these calls.
            ttForm.SetToolTip(txtVzu, LimTex("txtVzu"))
            ttForm.SetToolTip(txtApt, LimTex("txtApt"))
            ttForm.SetToolTip(txtLwa, LimTex("txtLwa"))
            ttForm.SetToolTip(txtX, LimTex("txtX"))
            ttForm.SetToolTip(txtY, LimTex("txtY"))
            ttForm.SetToolTip(txtVmax, LimTex("txtVmax"))
            ttForm.SetToolTip(txtAtoH, LimTex("txtAtoH"))
            ttForm.SetToolTip(txtAtoK, LimTex("txtAtoK"))
            ttForm.SetToolTip(txtXkr, LimTex("txtXkr"))
            ttForm.SetToolTip(txtYh, LimTex("txtYh"))
            ttForm.SetToolTip(txtI, LimTex("txtI"))
            ttForm.SetToolTip(txtTv, LimTex("txtTv"))


            ' Runs after all twelve ranges are added, so the stored result covers every field.
            xlimites = sacaLimites()

        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Loads a stored project row into the form, but only when the calling form is named
    ''' frmProyecto; otherwise it does nothing. The method has no Try block, so errors from the
    ''' conversions reach the caller unwrapped.
    ''' </summary>
    Public Sub lanzame(ByVal laLinea As DataRow)

        If llamado.Name = "frmProyecto" Then
            Dim latipo As String

            latipo = laLinea("TIPO").ToString

            ' Under Option Compare Text this match ignores case. A type other than the three
            ' listed leaves the model buttons as they were.
            Select Case latipo
                Case "ZMD-100"
                    btnZMD100.Checked = True
                Case "ZMD-100-E"
                    btnZMD100E.Checked = True
                Case "ZMD-150"
                    btnZMD150.Checked = True
            End Select


            miNW = laLinea("NW").ToString


            ' Each pair of options falls back to its second button for any value other than the
            ' one tested; for example, any TECHO value except "SI" checks btnVena.
            If laLinea("TECHO").ToString = "SI" Then btnTecho.Checked = True Else btnVena.Checked = True
            If laLinea("LAMAS").ToString = "B" Then btnB.Checked = True Else btnW.Checked = True
            If laLinea("COMPUERTA").ToString = "MIN" Then btnMinimo.Checked = True Else btnMaximo.Checked = True
            If laLinea("OPCIONES").ToString = "2" Then chkDOS.Checked = True Else chkDOS.Checked = False
            If laLinea("TEMPERATURA").ToString = "F" Then btnFrio.Checked = True
            If laLinea("TEMPERATURA").ToString = "C" Then btnCalor.Checked = True
            If laLinea("TEMPERATURA").ToString = "I" Then btnIsotermo.Checked = True

            ' Only enabled fields are filled. Vzu, Lwa and Apt go through CInt and are shown as
            ' whole numbers, with group separators for Vzu (1500 becomes 1,500 or 1.500 depending
            ' on culture). An empty or non-numeric column makes the conversion throw.
            If txtVzu.Enabled = True Then txtVzu.Text = Format(CInt(laLinea("VZU").ToString), "#,##0")
            If txtLwa.Enabled = True Then txtLwa.Text = Format(CInt(laLinea("LWA").ToString), "#0")
            If txtApt.Enabled = True Then txtApt.Text = Format(CInt(laLinea("APT").ToString), "#0")
            If txtX.Enabled = True Then txtX.Text = Format(CDbl(laLinea("X").ToString), "#0.00")
            If txtY.Enabled = True Then txtY.Text = Format(CDbl(laLinea("Y").ToString), "#0.00")
            If txtVmax.Enabled = True Then txtVmax.Text = Format(CDbl(laLinea("VMAX").ToString), "#0.00")
            If txtAtoH.Enabled = True Then txtAtoH.Text = Format(CDbl(laLinea("ATOH").ToString), "#0.0")
            If txtAtoK.Enabled = True Then txtAtoK.Text = Format(CDbl(laLinea("ATOK").ToString), "#0.0")
            If txtXkr.Enabled = True Then txtXkr.Text = Format(CDbl(laLinea("XKR").ToString), "#0.0")
            If txtYh.Enabled = True Then txtYh.Text = Format(CDbl(laLinea("YH").ToString), "#0.0")
            If txtI.Enabled = True Then txtI.Text = Format(CDbl(laLinea("I").ToString), "#0.0")
            If txtTv.Enabled = True Then txtTv.Text = Format(CDbl(laLinea("TV").ToString), "#0.00")

            ' Runs after all fields are set, so revisa and Calcula work on the loaded values.
            revisa()
            Calcula()

        End If
    End Sub
    ''' <summary>
    ''' Rebuilds the selection grid over dtDifusores and loads the current row into the form.
    ''' </summary>
    Protected Sub actSeleccion()
        Try

            ' Adds the RELLENO column only if it is missing. AcceptChanges then commits pending
            ' changes on every row of the table.
            If Not dtDifusores.Columns.Contains("RELLENO") Then
                dtDifusores.Columns.Add("RELLENO")
            End If

            dtDifusores.AcceptChanges()


            Dim tbDif As DataGridTableStyle
            dgSeleccion.DataSource = dtDifusores
            dgSeleccion.DataSource.DefaultView.Sort = "TIPO"
            ' Stops the grid from offering a blank new row. The view is sorted by TIPO, so grid
            ' positions refer to the sorted view.
            dgSeleccion.DataSource.DefaultView.AllowNew = False

            ' Clearing first keeps repeated calls from adding a second style for the same table.
            dgSeleccion.TableStyles.Clear()
            tbDif = New DataGridTableStyle
            ' A DataGrid style applies only to a table whose name matches MappingName.
            tbDif.MappingName = "DIFUSORES"


            dgSeleccion.Stilo(tbDif)
            ' Each miColColor is built for its effect on tbDif, and the variable is simply
            ' overwritten. Columns appear in the order of these lines, and a column is left out
            ' when its text box is hidden.
            Dim miCol As miColColor = New miColColor(tbDif, "TIPO", "Mod.", "70", "I", , , 1)
            If txtVzu.Visible = True Then miCol = New miColColor(tbDif, "VZU", "Vzu.", "35", "D", , "N0")
            If txtLwa.Visible = True Then miCol = New miColColor(tbDif, "LWA", "Lwa", "30", "D", , "N0")
            If txtApt.Visible = True Then miCol = New miColColor(tbDif, "APT", "Δpt", "30", "D", , "N0")
            If txtX.Visible = True Then miCol = New miColColor(tbDif, "X", "X", "35", "D", , "N2")
            If txtY.Visible = True Then miCol = New miColColor(tbDif, "Y", "Y", "35", "D", , "N2")
            If txtVmax.Visible = True Then miCol = New miColColor(tbDif, "VMAX", "Vmax", "35", "D", , "N2")
            If txtAtoH.Visible = True Then miCol = New miColColor(tbDif, "ATOH", "Δtoh", "30", "D", , "N1")
            If txtAtoK.Visible = True Then miCol = New miColColor(tbDif, "ATOK", "Δtok", "30", "D", , "N1")
            If txtXkr.Visible = True Then miCol = New miColColor(tbDif, "XKR", "Xkr", "30", "D", , "N1")
            If txtYh.Visible = True Then miCol = New miColColor(tbDif, "YH", "Yh", "30", "D", , "N1")
            If txtI.Visible = True Then miCol = New miColColor(tbDif, "I", "I", "30", "D", , "N1")
            If txtTv.Visible = True Then miCol = New miColColor(tbDif, "TV", "TV", "35", "D", , "N2")
            dgSeleccion.relleno(tbDif)


            dgSeleccion.TableStyles.Add(tbDif)
            dgSeleccion.Refresh()


            ' Uses the sorted DefaultView, not dtDifusores.Rows, so the index matches the row
            ' shown in the grid.
            CARGAFICHA(dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row)


        Catch ex As belvovia.datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub


    ''' <summary>
    ''' Runs on MouseDown despite its name. A single click does nothing; a double click asks for
    ''' confirmation and, on Yes, passes the current grid row to almacenZMD.cargaUno.
    ''' </summary>
    Private Sub Grid_Click(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSeleccion.MouseDown
        Dim mivalor As DialogResult
        Dim elMensaje As frmAvisoNw
        Try
            ' With an empty table there is no current row to read, so the handler returns at once.
            If dtDifusores.Rows.Count <= 0 Then Exit Sub

            Select Case e.Clicks
                Case 1

                Case 2
                    elMensaje = New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                    elMensaje.ShowDialog()
                    mivalor = elMensaje.DialogResult
                    If mivalor = DialogResult.Yes Then
                        almacenZMD.cargaUno(dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                    End If
                    ' The dialog is disposed on both answers once its result has been read.
                    elMensaje.Dispose()

            End Select

        Catch ex As belvovia.datos.Excepcion.clsError
            ' As an event handler it has no caller to throw to, so errors are shown to the user
            ' instead. Other exceptions are tagged "Reguladores" first.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Reguladores"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub


    ''' <summary>
    ''' Reloads the form whenever the grid's current cell moves, reading the row through the same
    ''' sorted view as actSeleccion.
    ''' </summary>
    Private Sub dgSeleccion_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        CARGAFICHA(dtDifusores.DefaultView(dgSeleccion.CurrentRowIndex).Row)

    End Sub

End Class
