' Drives a product selection screen: model rows in dtModels are bound to the dgSeleccion grid, and
' the grid's current row fills a detail sheet of flow, pressure and sound-power results. Users
' narrow the grid by clicking cells whose column is in misFiltros, and each click ANDs a clause
' onto the view's RowFilter. Inputs are checked against limits from iModel before a calculation. A
' product code string can be built from the combo selections. Option Compare Text makes string
' comparisons with = in this file ignore case, but String.Contains calls remain case-sensitive.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports BELVOVIA.Calculators.SLDTO
Imports System.IO
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.PIM.API.Models

Partial Public Class frmBSKRPREU
    Inherits frmBaseA

    ''' <summary>
    ''' Hides the detail strip when no table is given. Columns are rebuilt by Estilo before binding.
    ''' A sort is applied only to a non-empty table, using the filter columns joined by commas, so
    ''' {"MODELO","NW"} becomes "MODELO,NW". Any error is reported in a message box rather than
    ''' raised.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            tsFicha.Visible = Not IsNothing(tabla)
            Estilo(dgw)
            If Not IsNothing(tabla) Then
                If tabla.Rows.Count > 0 Then
                    tabla.DefaultView.Sort = Join(misFiltros, ",")
                End If
            End If
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Clears and redefines every grid column on each call, so calling it twice leaves only one set
    ''' of columns. reCol runs after all columns exist, with the panel width less 15 pixels.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        'SEGUNDA LINEA
        Dim c1 As New miCol(df, "MODELO", "", 40, True, alin.cCen, "", True, True)
        Dim c2 As New miCol(df, "NW", "NW", 40, True, alin.cCen, "", True, True)
        Dim c3 As New miCol(df, "L", "L", 40, True, alin.cCen, "", True, False)
        Dim c4 As New miCol(df, "AREA", "S", 40, False, alin.cDer, "[m²]", True, False)
        Dim c5 As New miCol(df, "PESO", "Kg", 40, False, alin.cDer, "[Kg]", True, False)
        Dim c6 As New miCol(df, "VZU", "Vzu", 45, False, alin.cDer, "[m³/h]", True, False)
        Dim c7 As New miCol(df, "VS", "Vstirn", 45, False, alin.cDer, "[m/s]", True)
        Dim c8 As New miCol(df, "AP", "Δpts", 45, False, alin.cDer, "[Pa]", True)
        Dim c9 As New miCol(df, "LWAstr", "Lwa[st]", 45, False, alin.cDer, "[dB(A)]", True)
        Dim c10 As New miCol(df, "LWAab", "Lwa[ab]", 45, False, alin.cDer, "[dB(A)]", True)

        pnLWAab.Visible = True
        df.reCol(pnGrid.Width - 15)
    End Sub
    ''' <summary>
    ''' The grid index is read through DefaultView because sorting and filtering reorder rows, so a
    ''' raw table index could point at a different model. Errors, such as having no current row, are
    ''' discarded, so the detail sheet simply keeps its previous values.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then
                Exit Sub
            End If
            Dim Lin As DataRow = dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(Lin)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Header cells report -1 for row or column, so only data cells prompt. The row passed to the
    ''' store is taken from CurrentRow, not from the clicked indices. The prompt is disposed
    ''' whatever the answer.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        Dim f As frmAvisoNw
        If Not withBIMLinear Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                f = New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                f.ShowDialog()
                If f.DialogResult = DialogResult.Yes Then
                    almacenBK.CargaUno(dtModels.DefaultView(dgSeleccion.CurrentRow.Index).Row)
                End If
                f.Dispose()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The row must carry every named column, including the eight str and eight ab octave-band
    ''' columns from 63 to 8000. A missing column raises an error that is wrapped in the shared
    ''' objError. The final call clicks the button stored in spnResultado.Tag so the result view is
    ''' shown.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            txtVZU_r.Text = $"{Lin.Item("VZU").ToString:#,##0}"                     'VZU
            txtVstirn_r.Text = $"{Lin.Item("VS").ToString:0#.#0}"                   'VS
            txtAPT_r.Text = $"{Lin.Item("AP").ToString:#0}"                         'AP
            txtLWAst_r.Text = $"{Lin.Item("LWAstr").ToString:#0}"                   'lwaSTTxt
            'LWA bandas centrales STd
            txt63st.Text = $"{Lin.Item("F63str").ToString:#0}"                   'LWA63seccion
            txt125st.Text = $"{Lin.Item("F125str").ToString:#0}"                 'LWA125seccion
            txt250st.Text = $"{Lin.Item("F250str").ToString:#0}"                 'LWA250seccion
            txt500st.Text = $"{Lin.Item("F500str").ToString:#0}"                 'LWA500seccion
            txt1000st.Text = $"{Lin.Item("F1000str").ToString:#0}"               'LWA1000seccion
            txt2000st.Text = $"{Lin.Item("F2000str").ToString:#0}"               'LWA2000seccion
            txt4000st.Text = $"{Lin.Item("F4000str").ToString:#0}"               'LWA4000seccion
            txt8000st.Text = $"{Lin.Item("F8000str").ToString:#0}"               'LWA8000seccion
            'LWA bandas centrales a-b
            txtLWAab_r.Text = $"{Lin.Item("LWAab").ToString:#0}"                   'lwaAB Txt
            txt63ab.Text = $"{Lin.Item("F63ab").ToString:#0}"                      'LWA63
            txt125ab.Text = $"{Lin.Item("F125ab").ToString:#0}"                    'LWA125
            txt250ab.Text = $"{Lin.Item("F250ab").ToString:#0}"                    'LWA250
            txt500ab.Text = $"{Lin.Item("F500ab").ToString:#0}"                    'LWA500
            txt1000ab.Text = $"{Lin.Item("F1000ab").ToString:#0}"                  'LWA1000
            txt2000ab.Text = $"{Lin.Item("F2000ab").ToString:#0}"                  'LWA2000
            txt4000ab.Text = $"{Lin.Item("F4000ab").ToString:#0}"                  'LWA4000
            txt8000ab.Text = $"{Lin.Item("F8000ab").ToString:#0}"                  'LWA8000

            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' An empty Valor resets both the filter and its caption. Otherwise the clause is appended, so
    ''' "NW=40" followed by "L=500" gives "NW=40 AND L=500". The total label is refreshed from the
    ''' view count after either branch.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text += Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " + Valor
                dtModels.DefaultView.RowFilter += Valor
            End If
            msjTotal.Text = SacaError("5203", textosTB) + ":" + CStr(dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an equality clause from the current cell only if its column is a filter column and
    ''' the column is not yet filtered. The " AND " prefix lets the containment test also match the
    ''' first clause, which has no AND before it.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim Campo As String
            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim col As DataGridViewCell = dgSeleccion.CurrentCell
            Dim Filtra, FiltraPad As String
            Filtra = "" : FiltraPad = ""
            Campo = col.DataGridView.Columns.Item(col.ColumnIndex).Name
            Dim nomColumn As String = col.DataGridView.Columns.Item(col.ColumnIndex).HeaderText
            'Revisa el campo está dentro de la diferenciación
            If Array.Exists(Me.misFiltros, Function(x) x = Campo) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & Campo & "=") Then
                ' String values are quoted with embedded quotes doubled, so O'Neil becomes
                ' 'O''Neil'. Other values are formatted with the invariant culture so the filter
                ' always gets a dot decimal, as in 0.5.
                If col.ValueType.Name = "String" Then
                    Filtra = $"{Campo}='{Convert.ToString(col.Value).Replace("'", "''")}'"
                Else
                    Filtra = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", Campo, col.Value)
                End If
                ' The caption uses the header text, not the field name, so users see readable
                ' labels.
                FiltraPad = $"{nomColumn}={col.Value} "
            End If
            If Filtra <> "" Then FILTRO(Filtra, FiltraPad)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub Navegar(ByVal fichero As String)
        Try
            ' A file that does not exist leads to navigation to an empty string instead of an
            ' error.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Limits are loaded first because LimitesMira compares against them. Blank boxes become 0. A
    ''' zero value means the field is not given and skips its limit check, but at least one of the
    ''' four must be non-zero.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            'Comprueba valores vacios
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVstirn.Text = "" Then txtVstirn.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0

            Const renglon As String = vbNewLine + vbNewLine
            'Si algun dato está fuera de límites.
            If CDbl(txtVzu.Text) <> 0 AndAlso Not txtVzu.LimitesMira(0, 0, False) Then
                ' Focus moves to the failing box before throwing, so the user lands on the field
                ' named in the message.
                txtVzu.Focus() : Throw New Exception($"{SacaError("5201", textosTB)} Vzu +{renglon}{txtVzu.limiteText}")
            End If
            If CDbl(txtVstirn.Text) <> 0 AndAlso Not txtVstirn.LimitesMira(0, 0, False) Then
                txtVstirn.Focus() : Throw New Exception($"{SacaError("5201", textosTB)} Vs +{renglon}{txtVstirn.limiteText}")
            End If
            If CDbl(txtApt.Text) <> 0 AndAlso Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus() : Throw New Exception($"{SacaError("5201", textosTB)} Apt {renglon}{txtApt.limiteText}")
            End If
            If CDbl(txtLwaST.Text) <> 0 AndAlso Not txtLwaST.LimitesMira(0, 0, False) Then
                txtLwaST.Focus() : Throw New Exception($"{SacaError("5201", textosTB)} Lwa (ST) {renglon}{txtLwaST.limiteText}")
            End If
            'Compueba valores vacios
            If CDbl(txtVzu.Text) = 0 And CDbl(txtVstirn.Text) = 0 And CDbl(txtApt.Text) = 0 And CDbl(txtLwaST.Text) = 0 Then
                txtVzu.Focus() : Throw New Exception($"{SacaError("5210", textosTB)}")
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Each iModel limit array holds the minimum at index 0 and the maximum at index 1. The Vzu
    ''' range also depends on both current NW selections, so it must be recomputed after those
    ''' change. For Lwa (ST), the maximum is LwaLim(1).
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim iMax, iMin As Integer
            Dim ND As Double, vsmax As Double, Apmin As Integer, Apmax As Integer
            Dim lwa0st, lwa0ab As Integer

            ND = iModel.VsLim(0) : vsmax = iModel.VsLim(1)
            Apmin = iModel.AptLim(0) : Apmax = iModel.AptLim(1)
            lwa0st = iModel.LwaLim(0) : lwa0ab = iModel.LwaLim(1)
            'Limite Vzu

            Dim limVzu() As Integer = iModel.VzuLim(cmbNW.SelectedItem, lstNW.SelectedItem)
            iMin = limVzu(0) : iMax = limVzu(1)
            txtVzu.limiteMinimo = iMin
            txtVzu.limiteMaximo = iMax

            'Limite Vs
            txtVstirn.limiteMinimo = ND
            txtVstirn.limiteMaximo = vsmax
            'Limite Apt
            txtApt.limiteMinimo = Apmin
            txtApt.limiteMaximo = Apmax
            'Limite LWast
            txtLwaST.limiteMinimo = lwa0st
            txtLwaST.limiteMaximo = lwa0ab
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub
    Public Sub miAlmacen()
        ' With no project, an existing BK store child window is restored and reused rather than
        ' opened twice. Otherwise a new MDI child is created in mode 0. Inside a project, a modal
        ' window in mode 9 is shown and disposed on close.
        If Proyecto = 0 Then
            For Each f As Form In MdiParent.MdiChildren
                If TypeOf f Is frmAlmacenBK AndAlso DirectCast(f, frmAlmacenBK).miProducto = "BK" Then
                    Dim fa = DirectCast(f, frmAlmacenBK) : fa.Show() : fa.Focus() : fa.WindowState = FormWindowState.Normal : Exit Sub
                End If
            Next
            Dim tt = almacenBK.getAlmacen
            Dim f0 As New frmAlmacenBK(tt, "BK", 0) With {.MdiParent = Me.ParentForm}
            f0.Show() : f0.Focus()
        Else
            Dim tt = almacenBK.getAlmacen
            Using frmM = New frmAlmacenBK(tt, "BK", 9)
                frmM.ShowDialog() : frmM.Focus()
            End Using
        End If
    End Sub
    Public Sub lanzame(l As DataRow)
        Try
            ' Only rows coming from frmProyecto are loaded; any error while loading is shown.
            If llamado.Name = "frmProyecto" Then
                cmbModelo.SelectedValue = l("MODELO") : cmbEjecuta.SelectedValue = l("EJECUTA")
                ' Combos are set in dependency order, with model and execution before NW and L.
                ' lstNW is reset to its first item each time NW is assigned.
                cmbNW.Text = l("NW") : lstNW.SelectedIndex = 0 : cmbL.Text = l("L") : cmbActua.SelectedValue = l("ACTUADOR")
                btnASG.Checked = If(l("ASG") = "ASG", True, False)
                ' The lowercase "nw" still resolves because DataRow column lookup by name falls
                ' back to a case-insensitive match.
                cmbNW.Text = l("nw") : lstNW.SelectedIndex = 0
                cmbL.Text = l("L")
                cmbCalculo.SelectedValue = "Vzu" : txtVzu.Text = $"{l("VZU").ToString:#,##0}"
                ' Rows that carry an xTipo column already hold their code in CODIGO; other rows
                ' get a code rebuilt from the current selections before Calcula runs.
                If l.Table.Columns.Contains("xTipo") Then miNwCode = l("CODIGO") Else miNwCode = codigoOn()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Joins twelve dash-separated segments, mostly fixed, with the execution, the length and an
    ''' actuator segment that is HAN for "M" and B10 otherwise. For example, execution X, L 500 and
    ''' actuator M give "BSKRPREU-X-000-500-SV-0-0-72-HAN-Z00-R00-00". Any failure returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Dim sSgl As String
        Try
            sSgl = $"{"BSKRPREU"}-{cmbEjecuta.SelectedValue}-{"000"}-{cmbL.SelectedItem}-{"SV"}-{"0"}-{"0"}-{"72"}-{If(cmbActua.SelectedValue = "M", "HAN", "B10")}-{"Z00"}-{"R00"}-{"00"}"
        Catch ex As Exception
            sSgl = Nothing
        End Try
        Return sSgl
    End Function
#Region "***CODIGO***"
    ''' <summary>
    ''' Shows the code dialog for the row modally. Returns False when the dialog ends with estado
    ''' false or when anything throws, and True otherwise.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using flx = New frmBSKRPREUcode(l)
                flx.ShowDialog()
                If Not flx.estado Then Throw New Exception
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function
#End Region
End Class
