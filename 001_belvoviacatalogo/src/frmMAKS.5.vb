' Fills the model grid and the detail card on this form, and filters the rows shown in the grid.
' Moving the grid's current cell calls Gd_move, which finds the row in dtModels' DefaultView and
' passes it to CARGAFICHA. CARGAFICHA fills the measurement boxes, the calculated-values panel and
' the noise table. FiltroSi turns the current cell into a filter clause and hands it to FILTRO.
' FILTRO appends the clause to the shared DefaultView.RowFilter and refreshes the filter text and
' the row count. Double-clicking a row asks for confirmation before the row goes to almacenSD.
Option Compare Text

Imports belvovia.catalogo.clsCatalogo
Imports System.IO

Partial Public Class frmMAKS
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Rebuilds the grid's columns from scratch each time it runs. The calculated-flow columns
    ''' appear only when a calculation is selected. The final column appears only when some row has
    ''' a positive DbaRI.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        Dim doColumna As controles.miCol

        df.Columns.Clear()
        df.colorBelvovia = True

        df.miStilo(False, True, misFiltros, False)
        doColumna = New controles.miCol(df, "TIPO", "Typ", 35, True, controles.alin.dcho, "", True)
        doColumna = New controles.miCol(df, "TAMCELDA", "K", 25, True, controles.alin.centro, "[mm]", True)
        doColumna = New controles.miCol(df, "NUMCELDAS", "Ka", 25, True, controles.alin.centro, "", True)
        doColumna = New controles.miCol(df, "ESPACIO", "S", 25, True, controles.alin.izdo, "[mm]", True)
        doColumna = New controles.miCol(df, "BASE", "B", 35, True, controles.alin.izdo, "[mm]", True)
        doColumna = New controles.miCol(df, "ALTURA", "H", 35, True, controles.alin.izdo, "[mm]", True)
        doColumna = New controles.miCol(df, "LONGITUD", "L", 35, True, controles.alin.izdo, "[mm]", True)
        ' A SelectedValue of zero means no calculation, so the Vzu, Δpt, Lwa, Vs and Vk columns
        ' are left out.
        If cmbCalculo.SelectedValue <> 0 Then
            doColumna = New controles.miCol(df, "VZU", "Vzu", 45, False, controles.alin.izdo, "[m³/h]", True)
            doColumna = New controles.miCol(df, "APT", "Δpt", 35, False, controles.alin.izdo, "[Pa]", True)
            doColumna = New controles.miCol(df, "LWA", "Lwa", 35, False, controles.alin.izdo, "[dB(A)]", True)
            doColumna = New controles.miCol(df, "VS", "Vs", 35, False, controles.alin.izdo, "[m/s]", True)
            doColumna = New controles.miCol(df, "VC", "Vk", 35, False, controles.alin.izdo, "[m/s]", True)
        End If
        doColumna = New controles.miCol(df, "F63", " f63", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F125", "f125", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F250", "f250", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F500", "f500", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F1000", "f1k", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F2000", "f2k", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F4000", "f4k", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "F8000", "f8k", 30, False, controles.alin.izdo, "", True)
        doColumna = New controles.miCol(df, "PESO", "Kg", 30, False, controles.alin.izdo, "[kg]", True)
        ' An empty table sums to 0, so the column is not added.
        If (dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Integer)("DbaRI"))) > 0 Then
            doColumna = New controles.miCol(df, "DBApo", "LwaG", 35, False, controles.alin.izdo, SacaError("Rfinal", textosTB) & " [dB(A)]", True)
        End If
        ' Fits the columns to the right-hand panel, leaving 17 pixels of its width unused.
        df.reCol(spcGrande.Panel2.Width - 17)

    End Sub
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            If dgModels.CurrentRow Is Nothing Then Exit Sub
            Dim sdLin As DataRow
            ' The grid shows the filtered and sorted DefaultView, so the grid index is resolved
            ' through the view. Indexing dtModels.Rows directly would load the wrong row once a
            ' filter or sort is active.
            sdLin = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(sdLin)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Fills the detail card from one model row, then builds the noise table and triggers the
    ''' result button. Any failure is rethrown as a clsError for the caller to handle.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            'Cargamos el modelo seleccionado y las medidas características en la ficha
            With txtB_r
                ' The group format shows 1234 as "1,234" where the culture's group separator is a
                ' comma.
                .Text = Format(CInt(Lin.Item("BASE").ToString), "##,##0")
            End With
            With txtH_r
                .Text = Format(CInt(Lin.Item("ALTURA").ToString), "##,##0")
            End With
            With txtL_r
                .Text = Format(CDbl(Lin.Item("LONGITUD").ToString), "##,##0")
            End With
            With txtK_r
                .Text = Format(CDbl(Lin.Item("NUMCELDAS").ToString), "##,##0")
            End With
            With txtS_r
                .Text = Format(CDbl(Lin.Item("ESPACIO").ToString), "##,##0")
            End With

            ' If VZU, APT, VC, VS and LWA add up to 0, as in a row with no calculation, the
            ' results panel is hidden instead of showing zeros.
            If (CInt(Lin.Item("VZU").ToString) + CInt(Lin.Item("APT").ToString) + CDbl(Lin.Item("VC").ToString) + CDbl(Lin.Item("VS").ToString) + CDbl(Lin.Item("LWA").ToString)) <> 0 Then
                pnVars_r.Visible = True
                txtVZU_r.Text = Format(CInt(Lin.Item("VZU").ToString), "#,##0")
                txtAPT_r.Text = Format(CInt(Lin.Item("APT").ToString), "##0")
                txtVk_r.Text = Format(CDbl(Lin.Item("VC").ToString), "#0.0")
                txtVs_r.Text = Format(CDbl(Lin.Item("VS").ToString), "#0.0")
                txtLwa_r.Text = Format(CDbl(Lin.Item("LWA").ToString), "##0")
            Else
                pnVars_r.Visible = False
            End If

            TablaRuidos(Lin)
            Botonera.BontonClick(spnResultado.Tag)

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Does nothing when withBIMLinear is set. A header or row-header double-click gives an index
    ''' of -1 and is ignored.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick

        If Not withBIMLinear Then
            If e.RowIndex < 0 Then Exit Sub
            If e.ColumnIndex < 0 Then Exit Sub

            Dim fLista As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            fLista.ShowDialog()
            If fLista.DialogResult = DialogResult.Yes Then
                ' Takes the row from the grid's current row through the DefaultView, so it matches
                ' the filtered view.
                almacenSD.cargaSilenciador(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, Nothing)
            End If
            fLista.Dispose()
        End If


    End Sub


#Region "Filtro"
    ''' <summary>
    ''' An empty Valor clears both the filter and its description. Any other Valor is added to the
    ''' existing filter with AND. For example, "TIPO='A'" plus "BASE=300" gives "TIPO='A' AND
    ''' BASE=300". The total label is refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        'Quitem el Filtre si tenim valor=""
        'sinó, en comptes de posar Filtre:= , afegim Valor
        Try
            If Valor = "" Then msjFiltro.Text = ""
            If Valor = "" Then dtModels.DefaultView.RowFilter = ""

            If Valor <> "" Then
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            'Filtra segun la celda seleccionada en el listado
            'creación o supresión del filtro
            Dim clase As New fltrDatagrid
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim miFiltro As String = ""
            Dim txtFiltro As String = ""
            Dim celda As DataGridViewCell = dgModels.CurrentCell

            clase.ColumnDataName = celda.DataGridView.Columns(celda.ColumnIndex).Name
            Dim Columna As String = celda.DataGridView.Columns(celda.ColumnIndex).HeaderText
            ' Only columns accepted by clase.vfFVariables against misFiltros can be filtered.
            ' Putting " AND " in front of the filter text lets the check match the first clause as
            ' well.
            If Array.Exists(misFiltros, New Predicate(Of String)(AddressOf clase.vfFVariables)) Then
                ' A column that already has a clause in the filter text is not filtered twice.
                If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & clase.ColumnDataName & "=") Then
                    If celda.ValueType.Name = "String" Then
                        ' Doubles any single quote so the value stays one literal, as in O'Neil →
                        ' 'O''Neil'.
                        miFiltro = String.Format("{0}='{1}'", clase.ColumnDataName, Convert.ToString(celda.Value).Replace("'", "''"))
                    Else
                        ' The invariant culture writes decimals with a point, as in 2.5, which is
                        ' the form RowFilter expressions parse.
                        miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", clase.ColumnDataName, celda.Value)
                    End If
                    ' The visible text uses the header caption. Its trailing space separates the
                    ' entries as they build up in msjFiltro.
                    txtFiltro = String.Format("{0}={1} ", Columna, celda.Value)
                End If

            End If

            If miFiltro <> "" Then
                FILTRO(miFiltro, txtFiltro)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
#End Region

    ''' <summary>
    ''' Processes pending window messages so the form repaints during long operations.
    ''' </summary>
    Public Sub RefrescarEventosDelFormulario()
        Application.DoEvents()
    End Sub

#Region "HTML"
    Private Sub Navegar(fichero As String)
        Try
            ' When the file does not exist, an empty address is navigated to instead.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            ' Exceptions that are not clsError are reported through objError, tagged with
            ' "Configurador".
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#End Region


End Class
