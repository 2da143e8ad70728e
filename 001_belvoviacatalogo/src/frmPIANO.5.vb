' Partial form logic for a selection screen built on dtReguladores. fichaRevisada normalizes and
' validates the search inputs, and Estilo builds the result grid's columns from them. Grid events
' drive the rest. Moving the current cell loads the matching DefaultView row into the detail
' panels through CARGAFICHA. A double click offers that row to almacenPIANO.cargaUno, and FiltroSi
' narrows the view by the current cell through FILTRO. Option Compare Text makes string
' comparisons written with =, such as the Motor check and the misFiltros lookup, ignore case.
Option Compare Text

Imports BELVOVIA.Catalogo.datos
Imports BELVOVIA.Catalogo.datos.dsPIANOTableAdapters
Imports belvovia.datos.clases
Imports belvovia.datos.Excepcion
Imports belvovia.controles
Imports belvovia.controles.modulo_Winform

Partial Public Class frmPIANO
    Inherits frmBaseA

    ''' <summary>
    ''' Rebuilds the grid's columns. When txtVsBis and txtVzuBis are both 0, VZU, Vs and each Lwa
    ''' get a single column. Otherwise each becomes a pair, with the _bis field as the minus column
    ''' and the plain field as the plus column. For example, txtVzuBis=300 gives VZU - bound to
    ''' VZU_BIS and VZU + bound to VZU. Both boxes must hold numbers, as fichaRevisada leaves them,
    ''' because their text is converted directly.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        With df
            .Columns.Clear()
            .colorBelvovia = True

            ' misFiltros is the same list FiltroSi checks, so only columns named in it can be
            ' filtered.
            .miStilo(False, True, misFiltros, False)

            Dim colModelo As New miCol(df, "MODELO", "", 35, True, alin.Izqda, "", True, True, Nothing, "", False)
            Dim colNw As New miCol(df, "NW", "NW", 40, True, alin.Izqda, "", True, True, Nothing, "", False)
            Dim colArea As New miCol(df, "AREA", "S", 40, False, alin.Derecha, "[m²]", True, False, Nothing, "", False)

            ' A nonzero lower bound in either Vs or Vzu switches all three column groups to
            ' min/max pairs.
            If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colVzu As New miCol(df, "VZU", "VZU", 45, False, alin.Derecha, "[m³/h]", True, False, Nothing, "", False)
            Else
                Dim colVzuMin As New miCol(df, "VZU_BIS", "VZU -", 40, False, alin.Derecha, "Vzu min [m³/h]", True, False, Nothing, "", False)
                Dim colVzuMax As New miCol(df, "VZU", "VZU +", 40, False, alin.Derecha, "Vzu max [m³/h]", True, False, Nothing, "", False)
            End If
            If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colVk As New miCol(df, "VK", "Vs", 45, False, alin.Derecha, "[m/s]", True, False, Nothing, "", False)
            Else
                Dim colVkMin As New miCol(df, "VK_BIS", "Vs -", 30, False, alin.Derecha, "Vs min [m/s]", True, False, Nothing, "", False)
                Dim colVkMax As New miCol(df, "VK", "Vs +", 30, False, alin.Derecha, "Vs max [m/s]", True, False, Nothing, "", False)
            End If
            Dim colAp As New miCol(df, "AP", "Δpt", 45, False, alin.Derecha, "[Pa]", True, False, Nothing, "", False)

            If CDbl(txtVsBis.Text) = 0 And CInt(txtVzuBis.Text) = 0 Then
                Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st]", 45, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLwaAb As New miCol(df, "LWAab", "Lwa[Ab]", 45, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
            Else
                Dim colLwaStMin As New miCol(df, "LWAst_bis", "Lwa[st] -", 45, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLwaStMax As New miCol(df, "LWAst", "Lwa[st] +", 45, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLwaAbMin As New miCol(df, "LWAab_bis", "Lwa[Ab] -", 45, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
                Dim colLwaAbMax As New miCol(df, "LWAab", "Lwa[Ab] +", 45, False, alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
            End If

            .reCol(pnGrid.Width - 15)
        End With
    End Sub

    ''' <summary>
    ''' Grid indexes are looked up in DefaultView rather than the table, so they follow the active
    ''' filter and sort. Any exception, for instance CurrentRow being Nothing, is discarded and the
    ''' detail keeps its previous contents.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            ' This counts table rows, not view rows, so a filter that hides every row is left to
            ' the catch.
            If dtReguladores.Rows.Count <= 0 Then Exit Sub

            Dim fila As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row

            CARGAFICHA(fila)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Header clicks give index -1 and are ignored. On Yes to message 5206, the current row goes to
    ''' cargaUno. The dialog is disposed whatever the answer, since a form shown with ShowDialog is
    ''' not disposed on close.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If Not e.RowIndex < 0 AndAlso Not e.ColumnIndex < 0 Then
            Dim msgMio As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            msgMio.ShowDialog()

            If msgMio.DialogResult = DialogResult.Yes Then
                almacenPIANO.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
            End If
            msgMio.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' A VZU_bis of 0 marks a row without a lower point. In that case every control in pnMinimo is
    ''' hidden and both panels take size D; otherwise they are shown and take size C. A DBNull
    ''' VZU_bis has empty text, so CDbl fails. That failure, like any other non-clsError exception,
    ''' is stored in objError and thrown as objError.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            If CDbl(Lin.Item("VZU_bis").ToString) = 0 Then
                For Each cntrl As Control In pnMinimo.Controls
                    cntrl.Visible = False
                Next
                pnMaximo.tamano = tamano.D
                pnMinimo.tamano = tamano.D
            Else
                For Each cntrl As Control In pnMinimo.Controls
                    cntrl.Visible = True
                Next
                pnMinimo.tamano = tamano.C
                pnMaximo.tamano = tamano.C
            End If

            txtVZU_r.Text = String.Format("{0:#,##0}", Lin.Item("VZU").ToString)
            txtVZUbis_r.Text = String.Format("{0:#,##0}", Lin.Item("VZU_bis").ToString)
            txtVS_r.Text = String.Format("{0:0#.#0}", Lin.Item("VK").ToString)
            txtVSbis_r.Text = String.Format("{0:0#.#0}", Lin.Item("VK_bis").ToString)
            txtAPT_r.Text = String.Format("{0:#0}", Lin.Item("AP").ToString)
            txtAPTbis_r.Text = String.Format("{0:#0}", Lin.Item("AP").ToString)
            txtLWAst_r.Text = String.Format("{0:#0}", Lin.Item("LWAst").ToString)
            txtLWAstbis_r.Text = String.Format("{0:#0}", Lin.Item("LWAst_bis").ToString)
            txtLWAab_r.Text = String.Format("{0:#0}", Lin.Item("LWAab").ToString)
            txtLWAabbis_r.Text = String.Format("{0:#0}", Lin.Item("LWAab_bis").ToString)
            txt63st.Text = String.Format("{0:#0}", Lin.Item("F63str").ToString)
            txt125st.Text = String.Format("{0:#0}", Lin.Item("F125str").ToString)
            txt250st.Text = String.Format("{0:#0}", Lin.Item("F250str").ToString)
            txt500st.Text = String.Format("{0:#0}", Lin.Item("F500str").ToString)
            txt1000st.Text = String.Format("{0:#0}", Lin.Item("F1000str").ToString)
            txt2000st.Text = String.Format("{0:#0}", Lin.Item("F2000str").ToString)
            txt4000st.Text = String.Format("{0:#0}", Lin.Item("F4000str").ToString)
            txt8000st.Text = String.Format("{0:#0}", Lin.Item("F8000str").ToString)
            txt63st_bis.Text = String.Format("{0:#0}", Lin.Item("F63str_bis").ToString)
            txt125st_bis.Text = String.Format("{0:#0}", Lin.Item("F125str_bis").ToString)
            txt250st_bis.Text = String.Format("{0:#0}", Lin.Item("F250str_bis").ToString)
            txt500st_bis.Text = String.Format("{0:#0}", Lin.Item("F500str_bis").ToString)
            txt1000st_bis.Text = String.Format("{0:#0}", Lin.Item("F1000str_bis").ToString)
            txt2000st_bis.Text = String.Format("{0:#0}", Lin.Item("F2000str_bis").ToString)
            txt4000st_bis.Text = String.Format("{0:#0}", Lin.Item("F4000str_bis").ToString)
            txt8000st_bis.Text = String.Format("{0:#0}", Lin.Item("F8000str_bis").ToString)
            txt63ab.Text = String.Format("{0:#0}", Lin.Item("F63ab").ToString)
            txt125ab.Text = String.Format("{0:#0}", Lin.Item("F125ab").ToString)
            txt250ab.Text = String.Format("{0:#0}", Lin.Item("F250ab").ToString)
            txt500ab.Text = String.Format("{0:#0}", Lin.Item("F500ab").ToString)
            txt1000ab.Text = String.Format("{0:#0}", Lin.Item("F1000ab").ToString)
            txt2000ab.Text = String.Format("{0:#0}", Lin.Item("F2000ab").ToString)
            txt4000ab.Text = String.Format("{0:#0}", Lin.Item("F4000ab").ToString)
            txt8000ab.Text = String.Format("{0:#0}", Lin.Item("F8000ab").ToString)
            txt63ab_bis.Text = String.Format("{0:#0}", Lin.Item("F63ab_bis").ToString)
            txt125ab_bis.Text = String.Format("{0:#0}", Lin.Item("F125ab_bis").ToString)
            txt250ab_bis.Text = String.Format("{0:#0}", Lin.Item("F250ab_bis").ToString)
            txt500ab_bis.Text = String.Format("{0:#0}", Lin.Item("F500ab_bis").ToString)
            txt1000ab_bis.Text = String.Format("{0:#0}", Lin.Item("F1000ab_bis").ToString)
            txt2000ab_bis.Text = String.Format("{0:#0}", Lin.Item("F2000ab_bis").ToString)
            txt4000ab_bis.Text = String.Format("{0:#0}", Lin.Item("F4000ab_bis").ToString)
            txt8000ab_bis.Text = String.Format("{0:#0}", Lin.Item("F8000ab_bis").ToString)
            txtVZUmin.Text = String.Format("{0:#,##0}", Lin.Item("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin.Item("VZUmax").ToString)

            ' Lin.Item returns Object, so this comparison is late-bound, and a numeric 41 or the
            ' text "41" both match.
            If Lin.Item("Motor") = "41" Then
                pnEIK.Visible = True
                sacaRegulacion(Lin)
            Else
                pnEIK.Visible = False
            End If

            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As clsError
            Throw ex

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its message. Otherwise the clause is joined with
    ''' AND and Texto is appended, so the expression and its readable text grow together. For
    ''' example, MODELO='A' plus NW=5 becomes MODELO='A' AND NW=5. Errors are reported through
    ''' msgError, not thrown.
    ''' </summary>
    Public Sub FILTRO(Valor As String, Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                Valor = If(dtReguladores.DefaultView.RowFilter <> "", " AND " & Valor, Valor)
                dtReguladores.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If

            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtReguladores.DefaultView.Count

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Strings are quoted with inner quotes doubled, so O'N becomes 'O''N'. Other values use
    ''' invariant culture, so a decimal is written 0.5 as RowFilter expects.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtReguladores.DefaultView.Count < 1 Then Exit Sub

            Dim Valor As String = "", Texto As String = ""

            ' ----- CASILLA DADR
            Dim CeldaActual As DataGridViewCell = dgSeleccion.CurrentCell
            Dim NombreCol As String = CeldaActual.DataGridView.Columns(CeldaActual.ColumnIndex).Name
            Dim CabeceraCol As String = CeldaActual.DataGridView.Columns(CeldaActual.ColumnIndex).HeaderText

            ' Prefixing " AND " lets the first clause match like later ones and keeps NW= from
            ' matching inside a longer name. With filter MODELO='A' AND NW=3, the test finds " AND
            ' NW=", so NW is not added twice. This Contains is case-sensitive.
            If Array.Exists(misFiltros, Function(f) f = NombreCol) AndAlso Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & NombreCol & "=") Then
                If CeldaActual.ValueType.Name = "String" Then
                    Valor = $"{NombreCol}='{Convert.ToString(CeldaActual.Value).Replace("'", "''")}'"
                Else
                    Valor = $"{NombreCol}={Convert.ToString(CeldaActual.Value, System.Globalization.CultureInfo.InvariantCulture)}"
                End If
                Texto = $"{CabeceraCol}={CeldaActual.Value} "
            End If
            If Valor = "" Then Exit Sub

            FILTRO(Valor, Texto)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(file As String)

        Try
            ' A missing file makes the viewer navigate to an empty address instead of the previous
            ' page. Non-clsError failures are reported through objError tagged Configurador.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Afterwards each plain box holds the upper bound and its _Bis box a smaller value or 0.
    ''' cmbCalculo index 0 validates by Vzu; any other index validates by Vs. A failing check
    ''' focuses its box and throws message 5201 with the box's limit text. That Exception is caught
    ''' below and rethrown as objError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtVzuBis.Text = "" Then txtVzuBis.Text = 0
            ' El primero debe de ser mayor que el segundo
            If txtVzu.Text = 0 And txtVzuBis.Text <> 0 Then txtVzu.Text = txtVzuBis.Text
            ' This compares the two texts, not numbers, so 500 and 500.0 are not treated as equal
            ' here.
            If txtVzu.Text = txtVzuBis.Text Then txtVzuBis.Text = 0
            ' Example: Vzu 300 with Vzu- 800 is swapped to 800 and 300.
            If CDbl(txtVzu.Text) < CDbl(txtVzuBis.Text) Then
                Dim Alter As Integer = txtVzu.Text, Alter2 As Integer = txtVzuBis.Text
                txtVzu.Text = Alter2
                txtVzuBis.Text = Alter
            End If

            If txtVs.Text = "" Then txtVs.Text = 0
            If txtVsBis.Text = "" Then txtVsBis.Text = 0
            ' Vs follows the same normalization. Comparing Text with 0 converts the text to a
            ' number, so 0.0 counts as zero and non-numeric text throws into the catch.
            If txtVs.Text = 0 And txtVsBis.Text <> 0 Then txtVs.Text = txtVsBis.Text
            If txtVs.Text = txtVsBis.Text Then txtVsBis.Text = 0
            If CDbl(txtVs.Text) < CDbl(txtVsBis.Text) Then
                Dim Alter As String = txtVs.Text, Alter2 As String = txtVsBis.Text
                txtVs.Text = Alter2
                txtVsBis.Text = Alter
            End If

            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0

            ' The chosen mode's upper value is mandatory. A lower bound of 0 is optional and skips
            ' its limit check.
            If cmbCalculo.SelectedIndex = 0 Then
                If txtVzu.Text = 0 OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    Me.txtVzu.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu +" & vbCrLf & vbCrLf & txtVzu.limiteText)
                End If
                If txtVzuBis.Text <> 0 AndAlso Not txtVzuBis.LimitesMira(0, 0, False) Then
                    Me.txtVzuBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vzu -" & vbCrLf & vbCrLf & txtVzuBis.limiteText)
                End If
            Else
                If txtVs.Text = 0 OrElse Not txtVs.LimitesMira(0, 0, False) Then
                    Me.txtVs.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs +" & vbCrLf & vbCrLf & txtVs.limiteText)
                End If
                If txtVsBis.Text <> 0 AndAlso Not txtVsBis.LimitesMira(0, 0, False) Then
                    Me.txtVsBis.Focus()
                    Throw New Exception(SacaError("5201", textosTB) & " Vs -" & vbCrLf & vbCrLf & txtVsBis.limiteText)
                End If
            End If

            ' Apt is required in both modes, while each Lwa is checked only when nonzero.
            If txtApt.Text = 0 OrElse Not txtApt.LimitesMira(0, 0, False) Then
                Me.txtApt.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Apt " & vbCrLf & vbCrLf & txtApt.limiteText)
            End If

            If txtLwaST.Text <> 0 AndAlso Not txtLwaST.LimitesMira(0, 0, False) Then
                Me.txtLwaST.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & txtLwaST.limiteText)
            End If

            If txtLwaAB.Text <> 0 AndAlso Not txtLwaAB.LimitesMira(0, 0, False) Then
                Me.txtLwaAB.Focus()
                Throw New Exception(SacaError("5201", textosTB) & " Lwa (AB) " & vbCrLf & vbCrLf & txtLwaAB.limiteText)
            End If

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

End Class
