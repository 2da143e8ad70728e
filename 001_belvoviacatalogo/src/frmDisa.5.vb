' Builds a DISA calculation from the form's inputs, runs it and shows the resulting table in the
' selection grid. Calcula saves the button-bar state and fills a clsDISA from the controls. It
' then calls Iniciame and misModelos, takes getModelos as dtDISA, tries the previous row filter
' again and hands over to actSeleccion. actSeleccion builds the grid columns by model, use and
' calculation mode, then loads the current row into the record panel. The grid's mouse and
' cell-change handlers look rows up in dtDISA's DefaultView by the grid's current row index.
' Option Compare Text makes the model-name comparisons case-insensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports SelroLix.disa
Imports SelroLix.columnasPaint

Imports iWS = SelroLix

Partial Public Class frmDisa
    Inherits belvovia.controles.frmBaseA

    Private Sub Calcula()
        ' The button-bar state is saved so that success and both catch paths can restore it after
        ' the temporary switch to spnInicio.Tag.
        Dim estado$ = Botonera.pulsado
        Try


            Botonera.BontonClick(spnInicio.Tag)
            dtDISA.Clear()
            Me.msjTotal.Text = Me.SacaError("5205", textosTB)
            ' Refresh paints the waiting message at once, before the calculation runs on this
            ' thread.
            Me.Refresh()
            fichaRevisada()

            iModel = New clsDISA
            iModel.Idioma = idioma
            ' For example, "DISA-300" with btnT2 checked becomes "DISA-300-H"; with it unchecked
            ' it becomes "DISA-300-HT".
            iModel.Modelo = cmbModelo.SelectedItem & "-" & IIf(btnT2.Checked, "H", "HT") 'H=2 tubos // HT = 4 tubos
            ultModelo = cmbModelo.SelectedItem
            iModel.Uso = cmbUso.SelectedIndex
            iModel.Tubos = IIf(btnT2.Checked, 2, 4)
            iModel.Ranuras = IIf(btnR1.Checked, 1, 2)
            iModel.Toberas = cmbToberas.Text
            ' DISA-360 sends txtL as NW and every other model sends it as Longitud; actSeleccion
            ' makes the same split between its NW and LONGITUD columns.
            If cmbModelo.SelectedItem = "DISA-360" Then
                iModel.NW = txtL.Text
            Else
                iModel.Longitud = txtL.Text
            End If

            iModel.Conexiones = cmbConexiones.Text
            iModel.Diametro = cmbDiametroConex.Text

            ' An unselected list gives -1, which is sent as index 0.
            iModel.LongitudX = IIf(lstL.SelectedIndex < 0, 0, lstL.SelectedIndex)
            iModel.DiametroX = IIf(lstD.SelectedIndex < 0, 0, lstD.SelectedIndex)

            iModel.CalcPs = rbPs.Checked

            iModel.Ps = txtPs.Text
            ' When lstV index 1 is selected, the value is taken as it stands; otherwise txtV is
            ' divided by 3.6, so 360 becomes 100.
            iModel.V = IIf(lstV.SelectedIndex = 1, CDbl(txtV.Text), txtV.Text / 3.6) 'l/s


            ' Use index 0 fills only the _F inputs and zeroes the _C ones, index 1 does the
            ' reverse, and index 2 fills both. Within each side, cmbCalculo index 0 sends VW and
            ' zeroes ATW, and any other index sends ATW and zeroes VW.
            If cmbUso.SelectedIndex = 0 Then
                iModel.T1_F = txtT1_F.Text
                iModel.T2_F = txtT2_F.Text
                iModel.TW_F = txtTw_F.Text
                If cmbCalculo.SelectedIndex = 0 Then
                    iModel.ATW_F = 0
                    iModel.VW_F = txtVw_F.Text
                Else
                    iModel.ATW_F = txtATw_F.Text
                    iModel.VW_F = 0
                End If
                'CALOR
                iModel.T1_C = 0
                iModel.T2_C = 0
                iModel.TW_C = 0
                iModel.ATW_C = 0
                iModel.VW_C = 0
            ElseIf cmbUso.SelectedIndex = 1 Then
                'FRIO
                iModel.T1_F = 0
                iModel.T2_F = 0
                iModel.TW_F = 0
                iModel.ATW_F = 0
                iModel.VW_F = 0
                iModel.T1_C = txtT1_C.Text
                iModel.T2_C = txtT2_C.Text
                iModel.TW_C = txtTw_C.Text
                If cmbCalculo.SelectedIndex = 0 Then
                    iModel.ATW_C = 0
                    iModel.VW_C = txtVw_C.Text
                Else
                    iModel.ATW_C = txtATw_C.Text
                    iModel.VW_C = 0
                End If
            ElseIf cmbUso.SelectedIndex = 2 Then
                iModel.T1_F = txtT1_F.Text
                iModel.T2_F = txtT2_F.Text
                iModel.TW_F = txtTw_F.Text
                'CALOR
                iModel.T1_C = txtT1_C.Text
                iModel.T2_C = txtT2_C.Text
                iModel.TW_C = txtTw_C.Text
                If cmbCalculo.SelectedIndex = 0 Then
                    iModel.ATW_F = 0
                    iModel.ATW_C = 0
                    iModel.VW_F = txtVw_F.Text
                    iModel.VW_C = txtVw_C.Text
                Else
                    iModel.ATW_F = txtATw_F.Text
                    iModel.ATW_C = txtATw_C.Text
                    iModel.VW_F = 0
                    iModel.VW_C = 0
                End If
            End If


            iModel.X = txtX.Text
            iModel.Y = txtY.Text

            iModel.Lpa = txtLpa.Text
            iModel.Lsu = txtLsu.Text

            ' Options are four space-separated parts, with "---" standing for an unchecked box,
            ' for example "CZU <zone> --- <item>".
            Dim pa$ = ""
            If pnPA.Visible Then

                pa = If(chkCZU.Checked, "CZU ", "--- ")
                pa &= cmbPAz.SelectedItem & " "
                pa += If(chkCAB.Checked, "CAB ", "--- ")
                pa &= cmbPAa.SelectedItem
                iModel.Opciones = pa

            End If

            ' When chkValvulas is visible, its value replaces any Opciones already set from the
            ' pnPA panel above.
            If chkValvulas.Visible Then
                iModel.Opciones = IIf(chkValvulas.Checked, "V", "")

            End If
            If chkBandeja.Visible Then
                iModel.Bandeja = IIf(chkBandeja.Checked, "KW", "")
            End If

            ' Controls that are hidden send empty strings, so only the options shown for the
            ' current model reach the calculation.
            If pnDifusor.Visible Then
                iModel.Lamas = If(cmbLama.Visible, cmbLama.SelectedItem, "")
                iModel.Difusor = If(cmbDifusor.Visible, cmbDifusor.SelectedItem, "")
            End If

            iModel.ConAirePos = IIf(btnH.Checked, "H", "V")
            iModel.ConAire = cmbConAire.Text
            iModel.ConAgua = cmbConAgua.Text

            iModel.Carcasa = If(cmbPosCarcasa.Visible, cmbPosCarcasa.SelectedItem, "")
            iModel.Remate = If(cmbRemate.Visible, cmbRemate.SelectedItem, "")

            ' Iniciame runs before misModelos, and getModelos is read only after both have run.
            iModel.Iniciame()

            iModel.misModelos()

            Botonera.BontonClick(estado)

            ' The old view's filter is read before dtDISA is replaced, so rFiltro can try it on
            ' the new table. If rFiltro returns False, the filter message and the filter are
            ' cleared.
            Dim filtroPrevio$ = dtDISA.DefaultView.RowFilter
            dtDISA = iModel.getModelos
            If Me.rFiltro(filtroPrevio, dtDISA) = False Then
                msjFiltro.Text = ""
                Me.FILTRO("", "")
            End If

            ' The total counts the rows visible after filtering, while the check below counts all
            ' rows, so a filter that hides every row shows 0 without raising message 5204.
            Me.msjTotal.Text = String.Format("{0}:{1}", Me.SacaError("5203", textosTB), dtDISA.DefaultView.Count)
            If dtDISA.Rows.Count <= 0 Then
                Throw New Exception(Me.SacaError("5204", textosTB))
            End If
            ' VelocidadBocas only adds a warning; the selection below is still loaded.
            If iModel.VelocidadBocas Then
                Me.msgError(Me.SacaError("8801", textosTB))
            End If

            actSeleccion()


        Catch ex As clsError
            ' Both catch paths restore the saved button state before reporting the error.
            Botonera.BontonClick(estado)
            msgError(ex)

        Catch ex As Exception
            Botonera.BontonClick(estado)
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            Me.msgError(objError)

        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid's table style on every call from the current model, use and calculation
    ''' mode, then loads the current row into the record panel.
    ''' </summary>
    Protected Sub actSeleccion()

        Try


            ' RELLENO is added only when absent, because a second Add with the same name would
            ' fail on repeated calculations.
            If dtDISA.Columns.Contains("RELLENO") = False Then
                dtDISA.Columns.Add("RELLENO")
            End If

            dtDISA.AcceptChanges()

            dgSeleccion.DataSource = dtDISA
            ' This sort fixes the order of the DefaultView, which CARGAFICHA and the double click
            ' both index by the grid's current row.
            dgSeleccion.DataSource.DefaultView.Sort = "MODELO,RANURAS,TOBERAS,LONGITUD,NW,CONEXIONES,DIAMETRO"
            dgSeleccion.DataSource.DefaultView.AllowNew = False
            dgSeleccion.TableStyles.Clear()

            ' A DataGridTableStyle applies only to a table whose TableName equals its MappingName,
            ' here "DISA".
            Dim tsd = New DataGridTableStyle With {
            .MappingName = "DISA"
        }

            dgSeleccion.Stilo(tsd, False, False)

            Dim col As New miColColor(tsd, "MODELO", "Mod.", "60", , , , 1)
            Dim cs As New miColColor(tsd, "RANURAS", "Ranuras", "40", , , "N0", 1)
            Dim ct As New miColColor(tsd, "TOBERAS", "Toberas", "40", , , , 1)

            ' NW is shown as BxL for DISA-360, and LONGITUD for every other model, matching the
            ' field Calcula filled from txtL.
            If cmbModelo.SelectedItem = "DISA-360" Then
                Dim cbdl As New miColColor(tsd, "NW", "BxL(mm)", "50", "D", , , 1)
            Else
                Dim cl As New miColColor(tsd, "LONGITUD", "L(mm)", "50", "D", , "N0", 1)
            End If
            Dim cn As New miColColor(tsd, "CONEXIONES", "Conex.", "40", , , , 1)
            Dim cd As New miColColor(tsd, "DIAMETRO", "Ø(mm)", "50", "D", , "N0", 1)


            Dim cPa As New miPaColor(tsd, "Ps", "Ps[Pa]", "45", "D", , "N0")

            Dim cva As New miColColor(tsd, "Vls", "V[l/s]", "45", "D", , "N1")
            Dim cvm As New miColColor(tsd, "Vmh", "V[m3/h]", "45", "D", , "N1")

            ' DISA-300, DISA-W and DISA-B head the Lwa field as Lwa; every other model shows the
            ' same field under an Lp header.
            If cmbModelo.SelectedItem = "DISA-300" Or cmbModelo.SelectedItem = "DISA-W" Or cmbModelo.SelectedItem = "DISA-B" Then
                Dim Lwa As New miColColor(tsd, "Lwa", "Lwa[dB(A)]", "45", "D", , "N0")
            Else
                Dim LP As New miColColor(tsd, "Lwa", "Lp[dB(A)]", "45", "D", , "N0")
            End If



            '********* CALOR
            If cmbUso.SelectedIndex <> 1 Then
                ' The _f columns appear unless use index is 1, and the _c columns unless it is 0,
                ' so index 2 shows both. The last argument is 1 for the _f columns and 0 for the
                ' _c columns.
                Dim potf As New miDisaColor(tsd, "PotenciaTotal_f", "Q[W]", "45", "D", , , 1)
            End If
            If cmbUso.SelectedIndex <> 1 Then
                Dim pota As New miDisaColor(tsd, "PotenciaAire_f", "QL[W]", "45", "D", , , 1)
            End If
            If cmbUso.SelectedIndex <> 1 Then
                Dim poaf As New miDisaColor(tsd, "PotenciaAgua_F", "Qw[W]", "45", "D", , , 1)
            End If
            If cmbUso.SelectedIndex <> 1 Then
                Dim Pdpwf As New miDisaColor(tsd, "PerdidaCargaAgua_f", "Δpw[kPa]", "45", "D", , , 1)
            End If


            ' Only the value that Calcula sent as zero gets a column. Mode 0 sends VW and shows
            ' Δtw; mode 1 sends ATW and shows Vw.
            If cmbUso.SelectedIndex <> 1 And cmbCalculo.SelectedIndex = 0 Then
                Dim Tf As New miDisaColor(tsd, "SaltoTermicoAgua_f", "Δtw[K]", "45", "D", , , 1)
            End If

            If cmbUso.SelectedIndex <> 1 And cmbCalculo.SelectedIndex = 1 Then
                Dim VWf As New miDisaColor(tsd, "VW_f", "Vw[l]", "45", "D", , , 1)
            End If

            '********* FRIO
            If cmbUso.SelectedIndex <> 0 Then
                Dim potc As New miDisaColor(tsd, "PotenciaTotal_c", "Q[W]", "45", "D", , , 0)
            End If

            If cmbUso.SelectedIndex <> 0 Then
                Dim pftc As New miDisaColor(tsd, "PotenciaAire_c", "QL[W]", "45", "D", , , 0)
            End If
            If cmbUso.SelectedIndex <> 0 Then
                Dim qwc As New miDisaColor(tsd, "PotenciaAgua_C", "QW[W]", "45", "D", , , 0)
            End If

            If cmbUso.SelectedIndex <> 0 Then
                Dim pdpwc As New miDisaColor(tsd, "PerdidaCargaAgua_c", "Δpw[kPa]", "45", "D", , , 0)
            End If

            If cmbUso.SelectedIndex <> 0 And cmbCalculo.SelectedIndex = 0 Then
                Dim Tfr As New miDisaColor(tsd, "SaltoTermicoAgua_c", "Δtw[K]", "45", "D", , , 0)
            End If

            If cmbUso.SelectedIndex <> 0 And cmbCalculo.SelectedIndex = 1 Then
                Dim vwc As New miDisaColor(tsd, "VW_c", "Vw[l]", "45", "D", , , 0)
            End If

            dgSeleccion.relleno(tsd)
            Me.dgSeleccion.TableStyles.Add(tsd)

            CargarIdiomas()
            Me.dgSeleccion.Refresh()
            ' The row index is used only when the view has rows.
            If dtDISA.DefaultView.Count > 0 Then
                CARGAFICHA(dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row)
            End If




        Catch exControl As clsError
            ' A clsError is passed up unchanged; any other exception is attached to objError, and
            ' that object is thrown to the caller.
            Throw exControl
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    Private Sub Grid_Click(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles dgSeleccion.MouseDown
        Try


            ' Clicks on an empty table are ignored.
            If Me.dtDISA.Rows.Count <= 0 Then

                Exit Sub
            End If

            ' A single click does nothing here; selecting a row is handled by CurrentCellChanged.
            Select Case e.Clicks
                Case 1

                Case 2
                    ' A double click offers to keep the row in the store, as on the other screens.
                    Dim aviso = New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                    aviso.ShowDialog()
                    ' The row is stored only when the user answers Yes.
                    If aviso.DialogResult = DialogResult.Yes Then
                        almacenDISA.cargaUno(dtDISA.DefaultView(dgSeleccion.CurrentRowIndex).Row)
                    End If
                    aviso.Dispose()
            End Select


        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            Me.msgError(objError)

        End Try
    End Sub
    Private Sub dgSeleccion_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        ' Loads the record from the sorted view at the grid's current row index, the same lookup
        ' used in actSeleccion and the double click.
        Me.CARGAFICHA(Me.dtDISA.DefaultView(Me.dgSeleccion.CurrentRowIndex).Row)
    End Sub

End Class
