' Code for the frmBSKRPR form that binds a model table to the dgSeleccion grid and shows the
' selected row's values in a results sheet. It also filters the grid by clicked cell values,
' checks the four input boxes against limits taken from iModel, and opens the frmAlmacenBK store
' window. It can load a row sent from frmProyecto and recalculate. Grid row indexes are always
' mapped through dtModels.DefaultView, so sorting and filtering stay in step with what the grid
' shows. Option Compare Text makes every "=" string test below case-insensitive, including the
' column-name and form-name checks.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.controles

Partial Public Class frmBSKRPR
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Hides the tsFicha sheet when no table is given, rebuilds the grid columns, then binds. The
    ''' view is sorted by the misFiltros columns in the order they are listed, ascending; for
    ''' example {"MODELO","NW"} gives "MODELO,NW". The sort is only set when there are rows. Any
    ''' error is only shown in a message box.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla)
            Call Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub Estilo(ByRef df As controles.miDGW)
        ' Columns are cleared first so that a rebind doesn't repeat them. Each miCol below is
        ' built with df and a column name that must match a column of the bound table.
        Call df.Columns.Clear()
        df.colorBelvovia = True
        Call df.miStilo(, True, misFiltros, False)
        Dim colMODELO As New controles.miCol(df, "MODELO", "", 40, True, controles.alin.izquierda, , True, True, , , )
        Dim colNW As New controles.miCol(df, "NW", "NW", 40, True, controles.alin.izquierda, , _
                                 True, True, , , )
        Dim colL As New controles.miCol(df, "L", "L", 40, True, controles.alin.izquierda, , True, , , , )
        Dim colAREA As New controles.miCol(df, "AREA", "S", 40, False, controles.alin.derecha, "[m²]", True, , , , )
        Dim colPESO As New controles.miCol(df, "PESO", "Kg", 40, False, controles.alin.derecha, "[Kg]", True, , , , )
        Dim colVZU As New controles.miCol(df, "VZU", "Vzu", 45, False, controles.alin.derecha, "[m³/h]", True, , , , )
        Dim colVS As New controles.miCol(df, "VS", "Vstirn", 45, False, controles.alin.derecha, "[m/s]", True, , , , )
        Dim colAP As New controles.miCol(df, "AP", "Δpts", 45, False, controles.alin.derecha, "[Pa]", True, , , , )
        Dim colLWAstr As New controles.miCol(df, "LWAstr", "Lwa[st]", 45, False, controles.alin.derecha, "[dB(A)]", True, , , , )
        Dim colLWAab As New controles.miCol(df, "LWAab", "Lwa[ab]", 45, False, controles.alin.derecha, "[dB(A)]", True, , , , )
        Me.pnLWAab.Visible = True

        ' Column widths are recomputed from the panel width minus 15, so this must run after all
        ' the columns exist.
        Call df.reCol(pnGrid.Width - 15)
    End Sub

    ''' <summary>
    ''' Refills the results sheet whenever the current cell moves. Any error is ignored, so the
    ''' sheet keeps its last values; one example is the moment the grid is cleared and CurrentRow is
    ''' Nothing.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            ' The grid index points into the sorted and filtered DefaultView, not into
            ' dtModels.Rows, so the row is taken through the view.
            Dim nwLin As DataRow = dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            Call CARGAFICHA(nwLin)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick

        ' Header clicks give -1 for the row or column index and are ignored, and nothing is stored
        ' while superFrm.withBIMLinear is set.
        If superFrm.withBIMLinear Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub
        Dim avisoFM As New frmAvisoNw(SacaError("5206", superFrm.textosTB), , 1)
        avisoFM.ShowDialog()
        ' Only a Yes answer stores the row, which is read from the view at the current row as in
        ' Gd_move.
        If avisoFM.DialogResult = DialogResult.Yes Then Call almacenBK.CargaUno(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
        avisoFM.Dispose()


    End Sub


    Sub CARGAFICHA(Lin As DataRow)
        Try
            ' Each box is filled from the column of the same meaning in the row, with the st group
            ' first and then the ab group, each with its eight F columns. A missing column throws
            ' and is wrapped into objError.
            txtVZU_r.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)
            txtVstirn_r.Text = String.Format("{0:0#.#0}", Lin("VS").ToString)
            txtAPT_r.Text = String.Format("{0:#0}", Lin("AP").ToString)
            txtLWAst_r.Text = String.Format("{0:#0}", Lin("LWAstr").ToString)
            txt63st.Text = String.Format("{0:#0}", Lin("F63str").ToString)
            txt125st.Text = String.Format("{0:#0}", Lin("F125str").ToString)
            txt250st.Text = String.Format("{0:#0}", Lin("F250str").ToString)
            txt500st.Text = String.Format("{0:#0}", Lin("F500str").ToString)
            txt1000st.Text = String.Format("{0:#0}", Lin("F1000str").ToString)
            txt2000st.Text = String.Format("{0:#0}", Lin("F2000str").ToString)
            txt4000st.Text = String.Format("{0:#0}", Lin("F4000str").ToString)
            txt8000st.Text = String.Format("{0:#0}", Lin("F8000str").ToString)

            txtLWAab_r.Text = String.Format("{0:#0}", Lin("LWAab").ToString)
            txt63ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString)
            txt125ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString)
            txt250ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString)
            txt500ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString)
            txt1000ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString)
            txt2000ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString)
            txt4000ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString)
            txt8000ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString)

            ' After the boxes are filled, the tag of spnResultado is passed to
            ' Botonera.BontonClick.
            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As clsError
            ' A clsError is rethrown as it is, and any other exception is wrapped into the shared
            ' objError, so callers only ever see clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its caption. Any other value is added to the
    ''' existing filter with AND; for example RowFilter "NW=500" plus "L=1000" gives "NW=500 AND
    ''' L=1000". The caption text is appended in the same way.
    ''' </summary>
    Sub FILTRO(Valor As String, Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
            End If

            ' Shows text 5203 followed by the number of rows left visible after filtering.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a filter clause from the current cell's column and value and hands it to FILTRO.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim ColName As String
            Dim miText As String
            Dim miWhere As String
            Dim miTit As String

            ' With no visible rows there is no cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            miWhere = ""
            miTit = ""
            With dgSeleccion.CurrentCell
                ColName = .DataGridView.Columns(.ColumnIndex).Name
                miText = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' Only columns listed in misFiltros can be filtered, and each only once: a column
                ' that already has a clause in RowFilter is skipped.
                If Array.Exists(misFiltros, Function(x) x = ColName) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & ColName & "=") Then
                    If .ValueType.Name = "String" Then
                        ' String values are quoted, with inner single quotes doubled so the filter
                        ' expression stays valid.
                        miWhere = String.Format("{0}='{1}'", ColName, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        ' Other values are written with the invariant culture, so a value of 1,5
                        ' shown in a comma-decimal culture becomes "AREA=1.5", the form RowFilter
                        ' parses.
                        miWhere = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", ColName, .Value)
                    End If
                    ' The caption uses the header text and the value in the current culture, so it
                    ' is for display only.
                    miTit = (String.Format("{0}={1} ", miText, .Value))
                Else
                    Exit Sub
                End If
            End With

            If miWhere = "" Then Exit Sub
            FILTRO(miWhere, miTit)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    Private Sub Navegar(file As String)
        Try
            ' A missing file navigates to an empty string instead of the path.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            ' Non-clsError failures are tagged "Configurador" before they are shown.
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Validates the four inputs before a calculation and throws on the first failure. The limits
    ''' are refreshed first because the Vzu range depends on the current NW selections.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            Call Me.limitesForm
            ' Blank boxes become "0", and 0 means the value was not given, so its range check is
            ' skipped. The text is compared as a number, so text that is not numeric throws and
            ' comes out as objError.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVstirn.Text = "" Then txtVstirn.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtVzu.Text <> 0 Then
                ' On a failed range check, the box gets focus and text 5201 is thrown together
                ' with the field label and its limit text.
                If Not Me.txtVzu.LimitesMira Then
                    Me.txtVzu.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & Me.txtVzu.limiteText)
                End If
            End If
            If txtVstirn.Text <> 0 Then
                If Not Me.txtVstirn.LimitesMira Then
                    Me.txtVstirn.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & Me.txtVstirn.limiteText)
                End If
            End If
            If txtApt.Text <> 0 Then
                If Not Me.txtApt.LimitesMira Then
                    Me.txtApt.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & Me.txtApt.limiteText)
                End If
            End If
            If txtLwaST.Text <> 0 Then
                If Not Me.txtLwaST.LimitesMira Then
                    Me.txtLwaST.Focus()
                    Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & Me.txtLwaST.limiteText)
                End If
            End If

            ' At least one of the four values must be non-zero; otherwise text 5210 is thrown.
            If txtVzu.Text = 0 And txtVstirn.Text = 0 And txtApt.Text = 0 And txtLwaST.Text = 0 Then
                Me.txtVzu.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm()
        Try
            Dim miLimites() As Integer
            Dim li1, ls1 As Integer
            Dim VS_Min, VS_Max As Double
            Dim Apt_Min, Apt_Max As Integer
            Dim Lw_Min, Lw_Max As Integer

            ' Index 0 of each limit pair is taken as the minimum and index 1 as the maximum.
            VS_Min = iModel.VsLim(0)
            VS_Max = iModel.VsLim(1)
            Apt_Min = iModel.AptLim(0)
            Apt_Max = iModel.AptLim(1)
            Lw_Min = iModel.LwaLim(0)
            Lw_Max = iModel.LwaLim(1)
            ' Only the Vzu range depends on the form, through the selected cmbNW and lstNW items.
            miLimites = iModel.VzuLim(cmbNW.SelectedItem, lstNW.SelectedItem)
            li1 = miLimites(0)
            ls1 = miLimites(1)


            Me.txtVzu.limiteMinimo = li1
            Me.txtVzu.limiteMaximo = ls1

            Me.txtVstirn.limiteMinimo = VS_Min
            Me.txtVstirn.limiteMaximo = VS_Max

            Me.txtApt.limiteMinimo = Apt_Min
            Me.txtApt.limiteMaximo = Apt_Max

            Me.txtLwaST.limiteMinimo = Lw_Min
            Me.txtLwaST.limiteMaximo = Lw_Max

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub


    Public Sub miAlmacen()
        Dim miForm As Form
        Dim T As DataTable

        ' Outside a project, an existing frmAlmacenBK for "BK" among the MDI children is brought
        ' back and restored instead of opening a second one. This needs Me.MdiParent to be set.
        If Proyecto = 0 Then
            For Each miForm In Me.MdiParent.MdiChildren
                If TypeOf (miForm) Is frmAlmacenBK Then
                    If DirectCast(miForm, frmAlmacenBK).miProducto = "BK" Then
                        With DirectCast(miForm, frmAlmacenBK)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next
            T = almacenBK.getAlmacen
            With New frmAlmacenBK(T, "BK")
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            ' Inside a project, the store opens as a modal dialog with the extra argument 9 and is
            ' disposed when it closes.
            T = almacenBK.getAlmacen
            Using dialogoAlmacen As New frmAlmacenBK(T, "BK", 9)

                dialogoAlmacen.ShowDialog()
                dialogoAlmacen.Focus()
            End Using
        End If

    End Sub

    Sub lanzame(l As DataRow)
        Try
            ' Only rows sent by a caller named frmProyecto are loaded; rows from any other caller
            ' are ignored.
            If llamado.Name = "frmProyecto" Then
                Me.cmbModelo.SelectedValue = l("MODELO")
                Me.cmbEjecuta.SelectedValue = l("EJECUTA")
                cmbNW.Text = l("NW")
                Me.lstNW.SelectedIndex = 0
                cmbL.Text = l("L")
                Me.cmbActua.SelectedValue = l("ACTUADOR")
                ' ASG is checked only when the row's ASG value is "ASG", compared without regard
                ' to case.
                btnASG.Checked = If(l("ASG") = "ASG", True, False)
                Me.cmbCalculo.SelectedValue = "Vzu"
                Me.txtVzu.Text = String.Format("{0:#,##0}", l("VZU"))
                ' Rows whose table has an xTipo column bring their own CODIGO. For other rows the
                ' code is built by codigoOn, which reads the combos set just above, so this step
                ' must follow them.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                ' Calcula runs only after every control and miNwCode have been set from the row.
                Call Me.Calcula()
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    Function codigoOn() As String

        Try
            ' Builds the code from the selected Ejecuta value, the L item and the actuator. For
            ' example, Ejecuta "X", L "1000" and actuator "M" give
            ' "BSKRPR-X-000-1000-SV-0-0-72-HAN-Z00-R00-00"; any other actuator gives B10 in place
            ' of HAN.
            Return $"BSKRPR-{cmbEjecuta.SelectedValue}-000-{cmbL.SelectedItem}-SV-0-0-72-{If(cmbActua.SelectedValue = "M", "HAN", "B10")}-Z00-R00-00"
        Catch ex As Exception
            ' Any failure returns Nothing rather than raising.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Shows frmBSKRPRcode for the row and returns True only when the dialog's estado is True after
    ''' it closes. Any exception, including one from building the dialog, returns False.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean

        Try
            Using dialogo As New frmBSKRPRcode(l)
                With dialogo
                    Call .ShowDialog()
                    If Not .estado Then Throw New Exception
                End With
            End Using

        Catch ex As Exception
            Return False
        End Try

        Return True

    End Function


End Class
