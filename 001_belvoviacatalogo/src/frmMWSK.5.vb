' Turns catalogue rows into BIM exports, grid styling, a result sheet and a cumulative row filter.
' Rows live in dtModels and reach dgModels through its DefaultView. Cell changes call CARGAFICHA,
' double-clicks pass the row to almacenSD, and FiltroSi adds one clause per allowed column through
' FILTRO. misFiltros is shared state: it sets the view sort, is passed to the grid style, and
' limits which columns may be filtered. Option Compare Text makes the = and <> string comparisons
' here ignore case, including the column-name match in FiltroSi, but String.Contains stays
' case-sensitive.
Option Compare Text
Imports System.Windows.Forms
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Silenciadores
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmMWSK
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Builds an MWSK data point from one catalogue row and sends its BIM export out; AirThrow is
    ''' always "intake", a null MARCO becomes an empty Profile, and a null in any column converted
    ''' with CType fails here and is reported through objError.
    ''' </summary>
    Private Sub shootMWSK(ByVal l As DataRow)
        Try
            Dim dPoint = New MWSKDataPointDTO With {
                        .Type = l("CODIGO"),
                        .Kind = l("TIPO"),
                        .Model = l("MODELO"),
                        .B = CType(l("BASE"), Integer),
                        .H = CType(l("ALTURA"), Integer),
                        .L = CType(l("LONGITUD"), Integer),
                        .K = CType(l("TAMCELDA"), Integer),
                        .Ka = CType(l("NUMCELDAS"), Integer),
                        .S = CType(l("ESPACIO"), Integer),
                        .Aero = l("AERO"),
                        .Material = l("MATERIAL"),
                        .Paint = l("BARNIZ"),
                        .Profile = If(IsDBNull(l("MARCO")), "", l("MARCO")),
                        .AirThrow = "intake",
                        .AirFlow = CType(l("VZU"), Integer),
                        .PressureLoss = l("APT"),
                        .SoundLevel = CType(l("LWA"), Integer)
                    }
            ' The service takes the BIM flag and language from superFrm along with the data point;
            ' its checks and export below all read this state.
            Dim mSilu = New MWSKBimService With {.withBIMTrimble = superFrm.withBIMTrimble, .idioma = superFrm.idioma, .dPoint = dPoint}
            ' Export goes ahead only when the service reports both geometry lines and limits;
            ' otherwise the user is told and nothing is sent.
            If Not mSilu.HasGEOLines() Or mSilu.HasLimits() = False Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            Else
                Try
                    ' The same export, keyed by product code, goes first to saveBIMtest with
                    ' rutaTemp and then to OutBIM with the withBIMLinear flag.
                    Dim xData = mSilu.CreateExport(mSilu.dPoint.Type)
                    ServicioGlobal.saveBIMtest(mSilu.dPoint.Type, xData, rutaTemp)
                    ServicioGlobal.OutBIM(xData, superFrm.withBIMLinear)

                Catch ex As Exception
                    ' Failures are sorted by message text alone: any message containing "BIM"
                    ' counts as a data problem, and everything else is shown as a communication
                    ' problem.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If
                End Try

            End If

        Catch exErr As clsError
            msgError(exErr)
        Catch exUnknow As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exUnknow
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts the table by the misFiltros columns joined with commas, so {"TIPO","MODELO"} gives
    ''' "TIPO,MODELO". The sort is skipped for a null or empty table.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            ' Columns are rebuilt before binding, so the grid never keeps columns from an earlier
            ' layout.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid columns. Dimension columns always appear. Flow, pressure, sound and
    ''' velocity columns appear only when a calculation mode is selected. The width is fitted to the
    ''' panel minus 17 pixels.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        Dim pt As miCol
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        pt = New miCol(df, "TIPO", "Typ", 35, True, alin.ctrROW, , True)
        pt = New miCol(df, "MODELO", "Mod", 35, True, alin.ctrROW, , True)
        pt = New miCol(df, "TAMCELDA", "K", 25, True, alin.derROW, "[mm]", True)
        pt = New miCol(df, "NUMCELDAS", "Ka", 25, True, alin.derROW, , True)
        pt = New miCol(df, "ESPACIO", "S", 25, True, alin.izqROW, "[mm]", True)
        pt = New miCol(df, "BASE", "B", 35, True, alin.izqROW, "[mm]", True)
        pt = New miCol(df, "ALTURA", "H", 35, True, alin.izqROW, "[mm]", True)
        pt = New miCol(df, "LONGITUD", "L", 35, True, alin.izqROW, "[mm]", True)
        ' A SelectedValue of 0 means no calculation, so VZU, APT, LWA, VS and VC are left out.
        If cmbCalculo.SelectedValue <> 0 Then
            pt = New miCol(df, "VZU", "Vzu", 45, False, alin.izqROW, "[m³/h]")
            pt = New miCol(df, "APT", "Δpt", 35, False, alin.izqROW, "[Pa]", True)
            pt = New miCol(df, "LWA", "Lwa", 35, False, alin.izqROW, SacaError("Rflujo", superFrm.textosTB) & " [dB(A)]")
            pt = New miCol(df, "VS", "Vs", 35, False, alin.izqROW, "[m/s]", True)
            pt = New miCol(df, "VC", "Vk", 35, False, alin.izqROW, "[m/s]")
        End If

        pt = New miCol(df, "F63", " f63", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F125", "f125", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F250", "f250", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F500", "f500", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F1000", "f1k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F2000", "f2k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F4000", "f4k", 30, False, alin.izqROW, "")
        pt = New miCol(df, "F8000", "f8k", 30, False, alin.izqROW, "")
        ' Weight is hidden while NBSaction is set.
        If Not NBSaction Then
            pt = New miCol(df, "PESO", "Kg", 30, False, alin.izqROW, "[kg]", True)

        End If

        ' Reads dtModels, not the table being bound. DbaRI values 0, 0 and 3 sum to 3, so the LwaG
        ' column is added; an all-zero column leaves it out.
        If dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Integer)("DbaRI")) > 0 Then
            pt = New miCol(df, "DBApo", "LwaG", 35, False, alin.izqROW, SacaError("Rfinal", superFrm.textosTB) & " [dB(A)]")
        End If

        df.reCol(spcGrande.Panel2.Width - 17)
    End Sub


    ''' <summary>
    ''' The grid shows the sorted and filtered view, so the row index is looked up through
    ''' DefaultView to reach the right DataRow. Errors, such as having no current row, are ignored.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub
            Dim sd = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            CARGAFICHA(sd)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Acts only when linear BIM is off and the click is on a data cell; header clicks give index
    ''' -1. Answering Yes to the confirmation passes the current view row to almacenSD.
    ''' </summary>
    Private Sub DGdView_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If superFrm.withBIMLinear = False Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim aviso = New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
                aviso.ShowDialog()
                If (aviso.DialogResult = System.Windows.Forms.DialogResult.Yes) Then
                    almacenSD.cargaSilenciador(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, Nothing)
                End If
                aviso.Dispose()

            End If
        End If

    End Sub

    ''' <summary>
    ''' Fills the result sheet with thousands-separated dimensions. The performance panel is shown
    ''' only when VZU+APT+VC+VS+LWA is nonzero, so an all-zero row hides it. Any error is thrown on
    ''' as clsError, which Gd_move then swallows.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            txtB_r.Text = Format(CInt(Lin.Item("BASE").ToString), "##,##0")
            txtH_r.Text = Format(CInt(Lin.Item("ALTURA").ToString), "##,##0")
            txtL_r.Text = Format(CDbl(Lin.Item("LONGITUD").ToString), "##,##0")
            txtK_r.Text = Format(CDbl(Lin.Item("NUMCELDAS").ToString), "##,##0")
            txtS_r.Text = Format(CDbl(Lin.Item("ESPACIO").ToString), "##,##0")

            If CInt(Lin.Item("VZU").ToString()) + CInt(Lin.Item("APT").ToString()) + CDbl(Lin.Item("VC").ToString()) +
                    CDbl(Lin.Item("VS").ToString()) + CDbl(Lin.Item("LWA").ToString()) <> 0 Then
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
            ' The noise table is filled first, then the result tab button is triggered through its
            ' Tag.
            Call Botonera.BontonClick(spnResultado.Tag)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its message. Otherwise the clause is joined with
    ''' AND, so "TIPO='A'" plus "BASE=500" gives "TIPO='A' AND BASE=500". The count label is
    ''' refreshed either way.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto

            End If
            msjTotal.Text = $"{SacaError("5203", superFrm.textosTB)}:{dtModels.DefaultView.Count}"
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a filter clause from the current cell, but only for a column listed in misFiltros.
    ''' </summary>
    Private Sub FiltroSi()

        Try
            Dim NombreColumna As String
            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim valor As String = ""
            Dim NFiltro As String = ""
            Dim l As DataGridViewCell = dgModels.CurrentCell
            With l
                NombreColumna = .DataGridView.Columns(.ColumnIndex).Name
                Dim Nombre = .DataGridView.Columns(.ColumnIndex).HeaderText
                If Array.Exists(misFiltros, Function(f) f = NombreColumna) Then
                    ' A column is not filtered twice. This is checked by searching for its clause
                    ' (name followed by =) in the current filter text.
                    If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & NombreColumna & "=") Then
                        ' Text is quoted with inner quotes doubled, so O'K becomes 'O''K'. Numbers
                        ' use the invariant culture, so 0.5 is written with a point, as RowFilter
                        ' syntax expects.
                        If l.ValueType.Name = "String" Then
                            valor = $"{NombreColumna}='{Convert.ToString(l.Value).Replace("'", "''")}'"
                        Else
                            valor = $"{NombreColumna}={Convert.ToString(l.Value, System.Globalization.CultureInfo.InvariantCulture)}"
                        End If
                        ' The message shows the column header rather than the field name, with a
                        ' trailing space separating repeated entries.
                        NFiltro = $"{Nombre}={l.Value} "
                    End If
                End If

            End With
            If valor <> "" Then
                FILTRO(valor, NFiltro)
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Processes pending window messages so the form can repaint during long work; errors are
    ''' ignored.
    ''' </summary>
    Public Sub RefrescarEventosDelFormulario()
        Try
            Application.DoEvents()

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the file in the HTML viewer when it exists; otherwise navigates to an empty address.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)

        Try
            visorHtml.Navigate(If(IO.File.Exists(file),
                               file,
                              ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


End Class
