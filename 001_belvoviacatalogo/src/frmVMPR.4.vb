' Partial form code that lays out the results grid, copies the selected grid row into the detail
' boxes, and builds cumulative row filters from clicked cells. It also checks the calculation
' inputs against limits that depend on the calculation mode, opens the storage window, loads a
' saved row back into the inputs, and keeps the txtRs text box and the trbRS trackbar in step. The
' grid reads the rows of dtReguladores through its DefaultView, so every row index taken from the
' grid is resolved against that view. fichaRevisada must call limitesForm before it checks
' anything, so the limits always match the current mode. Option Compare Text makes every string
' "=" in this file case-insensitive, including the filter-name lookup and the caller-name check.
Option Compare Text
Imports belvovia.datos.clases.VMPR
Imports belvovia.datos.Excepcion
Imports SDLgeneric
Imports ZenvaLio
Imports belvovia.Calculators.Enums
Imports belvovia.controles
Partial Public Class frmVMPR
    Inherits frmBaseA

    'Panel
    'Panel Resultado
    'panel ficha
    'Panel Grid

    Sub Estilo(ByRef df As miDGW)
        ' Removes the existing columns first, so calling this again builds the column set from
        ' scratch instead of adding to the old one.
        df.Columns.Clear()
        df.colorBelvovia = True
        ' misFiltros is passed to the grid styling here, and FiltroSi later reads the same array
        ' to decide which columns accept click filters.
        df.miStilo(False, True,
                       misFiltros, False)
        ' Each column is given a field key of dtReguladores (for example VK, AP or LWAst), a
        ' header text, a width, an alignment and a units caption.
        Dim colModelo As New miCol(df, "MODELO", "", 35, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colNW As New miCol(df, "D", "NW", 40, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colArea As New miCol(df, "AREA", "S", 40, False, alin.derecha, "[m²]", True, False, Nothing, "", False)

        Dim colRS As New miCol(df, "VK", "RS", 45, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)
        Dim colVZU As New miCol(df, "VZU", "VZU", 45, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colVS As New miCol(df, "VS", "Vs", 45, False, alin.derecha, "[m/s]", True, False, Nothing, "", False)

        Dim colAP As New miCol(df, "AP", "Δpt", 45, False, alin.derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLwaSt As New miCol(df, "LWAst", "Lwa[st]", 35, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)
        Dim colLwaAb As New miCol(df, "LWAab", "Lwa[ab]", 35, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False)

        ' Fits the columns to the grid panel's width minus 15 pixels.
        df.reCol(pnGrid.Width - 15)
    End Sub

#Region "Eventos de la Rejilla"
    ''' <summary>
    ''' Runs each time the current cell changes and reloads the detail boxes from the row under the
    ''' cursor.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            ' With an empty table there is no row to show, so the handler returns before it reads
            ' CurrentRow.
            If dtReguladores.Rows.Count <= 0 Then Return
            ' The grid shows the filtered and sorted DefaultView, so the grid index is looked up
            ' in that view, not in the raw table rows.
            Dim lin As DataRow = dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(lin)
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' On a double-click, asks for confirmation and then passes the current view row to
    ''' almacenVMPR.cargaUno.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        ' The whole action is turned off while superFrm.withBIMLinear is set.
        If superFrm.withBIMLinear Then Return
        ' Header cells report an index of -1, so double-clicks on headers are ignored.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim mssg As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
            mssg.ShowDialog()
            If mssg.DialogResult = Windows.Forms.DialogResult.Yes Then almacenVMPR.cargaUno(dtReguladores.DefaultView(dgSeleccion.CurrentRow.Index).Row)
            mssg.Dispose()
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Writes every result field of a grid row into the read-only boxes, including sound levels for
    ''' each octave band (63 to 8000) in the "str" and "ab" columns.
    ''' </summary>
    Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            Me.txtVZU_r.Text = String.Format("{0:#,##0}", Lin("VZU").ToString)
            Me.txtRS_r.Text = String.Format("{0:0#.#}", Lin("VK").ToString)
            Me.txtVS_r.Text = String.Format("{0:0#.#0}", Lin("VS").ToString)
            Me.txtAPT_r.Text = String.Format("{0:#0}", Lin("AP").ToString)
            Me.rLPSt.Text = String.Format("{0:#0}", Lin("LPst").ToString)
            Me.rLPAb.Text = String.Format("{0:#0}", Lin("LPab").ToString)
            Me.rLWASt.Text = String.Format("{0:#0}", Lin("LWAst").ToString)
            Me.rLWAAb.Text = String.Format("{0:#0}", Lin("LWAab").ToString)
            Me.r63St.Text = String.Format("{0:#0}", Lin("F63str").ToString)
            Me.r125St.Text = String.Format("{0:#0}", Lin("F125str").ToString)
            Me.r250St.Text = String.Format("{0:#0}", Lin("F250str").ToString)
            Me.r500St.Text = String.Format("{0:#0}", Lin("F500str").ToString)
            Me.r1000St.Text = String.Format("{0:#0}", Lin("F1000str").ToString)
            Me.r2000St.Text = String.Format("{0:#0}", Lin("F2000str").ToString)
            Me.r4000St.Text = String.Format("{0:#0}", Lin("F4000str").ToString)
            Me.r8000St.Text = String.Format("{0:#0}", Lin("F8000str").ToString)
            Me.r63Ab.Text = String.Format("{0:#0}", Lin("F63ab").ToString)
            Me.r125Ab.Text = String.Format("{0:#0}", Lin("F125ab").ToString)
            Me.r250Ab.Text = String.Format("{0:#0}", Lin("F250ab").ToString)
            Me.r500Ab.Text = String.Format("{0:#0}", Lin("F500ab").ToString)
            Me.r1000Ab.Text = String.Format("{0:#0}", Lin("F1000ab").ToString)
            Me.r2000Ab.Text = String.Format("{0:#0}", Lin("F2000ab").ToString)
            Me.r4000Ab.Text = String.Format("{0:#0}", Lin("F4000ab").ToString)
            Me.r8000Ab.Text = String.Format("{0:#0}", Lin("F8000ab").ToString)

            txtVZUmin.Text = String.Format("{0:#,##0}", Lin("VZUmin").ToString)
            txtVZUMax.Text = String.Format("{0:#,##0}", Lin("VZUmax").ToString)

            ' Runs only after all fields are filled, and passes the result panel's Tag to
            ' Botonera.
            Botonera.BontonClick(spnResultado.Tag)
        Catch Ex As clsError
            ' A clsError is thrown again unchanged; any other exception, for example a missing
            ' column, is wrapped in the shared objError.
            Throw Ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Adds one clause to the view's row filter, or clears the filter when Valor is empty, and then
    ''' refreshes the count of visible rows.
    ''' </summary>
    Sub FILTRO(Valor As String, Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtReguladores.DefaultView.RowFilter = ""
            Else
                ' Clauses add up: a filter "MODELO='A'" followed by Valor "D=200" gives
                ' "MODELO='A' AND D=200".
                If dtReguladores.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtReguladores.DefaultView.RowFilter +=  Valor
                msjFiltro.Text += Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtReguladores.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds an equality filter from the current cell, but only for columns whose name is in
    ''' misFiltros.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim distinto As String = ""
            Dim Filtred As String = ""
            If dtReguladores.DefaultView.Count < 1 Then Return
            Dim r As DataGridViewCell = dgSeleccion.CurrentCell
            Dim nombre As String = r.DataGridView.Columns(r.ColumnIndex).Name
            Dim miTxt As String = r.DataGridView.Columns(r.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, Function(x) x = nombre) Then
                ' Putting " AND " in front of the current filter lets the first clause match the
                ' same pattern, so a column that is already filtered is never added twice.
                If Not (" AND " & dtReguladores.DefaultView.RowFilter).Contains(" AND " & nombre & "=") Then
                    If r.ValueType.Name = "String" Then
                        ' Text values are quoted, and any single quotes inside them are doubled,
                        ' as DataView expression syntax requires.
                        distinto = String.Format("{0}='{1}'", nombre, Convert.ToString(r.Value).Replace("'", "''"))
                    Else
                        ' Non-text values use the invariant culture, so decimals reach the
                        ' expression with a dot separator whatever the user's culture.
                        distinto = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", nombre, r.Value)
                    End If
                    ' The message text uses the header and the trailing space separates it from
                    ' later entries.
                    Filtred = String.Format("{0}={1} ", miTxt, r.Value)
                End If
            End If
            If distinto <> "" Then FILTRO(distinto, Filtred)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub Navegar(ByVal file As String)
        Try
            ' Navigates to the file only when it exists on disk; otherwise an empty string is
            ' passed.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex2 As clsError
            msgError(ex2)
            Return
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
            Return
        End Try
    End Sub

#Region "Comprobaciones en los controles"
    ''' <summary>
    ''' Checks the inputs before a calculation and throws on the first invalid field, after moving
    ''' focus to it.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            Me.limitesForm()
            ' Empty boxes become 0 so the numeric comparisons below, which rely on implicit
            ' conversion, do not fail on an empty string.
            If txtVzu.Text = "" Then txtVzu.Text = 0
            If txtRs.Text = "" Then txtRs.Text = 0
            If txtApt.Text = "" Then txtApt.Text = 0
            If txtLwaST.Text = "" Then txtLwaST.Text = 0
            If txtLwaAB.Text = "" Then txtLwaAB.Text = 0
            ' Mode index 0 checks Vzu; any other mode checks txtRs, which is labelled "Vs" in the
            ' message.
            If cmbCalculo.SelectedIndex = 0 Then
                If (txtVzu.Text = 0) OrElse Not txtVzu.LimitesMira(0, 0, False) Then
                    txtVzu.Focus()
                    Throw New Exception(String.Format("{0} Vzu +{1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVzu.limiteText))
                End If
            Else
                If (txtRs.Text = 0) OrElse Not txtRs.LimitesMira(0, 0, False) Then
                    txtRs.Focus()
                    Throw New Exception(String.Format("{0} Vs +{1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtRs.limiteText))
                End If
            End If
            ' Apt is checked in every mode and must be non-zero.
            If (txtApt.Text = 0) OrElse Not txtApt.LimitesMira(0, 0, False) Then
                txtApt.Focus()
                Throw New Exception(String.Format("{0} Apt {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtApt.limiteText))
            End If
            ' The two Lwa values are optional: 0 means no value was entered, and the limit check
            ' is skipped.
            If txtLwaST.Text <> 0 Then
                If Not txtLwaST.LimitesMira(0, 0, False) Then
                    txtLwaST.Focus()
                    Throw New Exception(String.Format("{0} Lwa (ST) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLwaST.limiteText))
                End If
            End If
            If txtLwaAB.Text <> 0 Then
                If Not txtLwaAB.LimitesMira(0, 0, False) Then
                    txtLwaAB.Focus()
                    Throw New Exception(String.Format("{0} Lwa (AB) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLwaAB.limiteText))
                End If
            End If
        Catch Ex As clsError
            Throw Ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Sets the min and max limits on the input boxes that fichaRevisada then checks through
    ''' LimitesMira.
    ''' </summary>
    Private Sub limitesForm()
        Try
            Dim VzuMin As Integer = 0
            Dim VzuMax As Integer = 0
            Dim RsMin As Integer = 1
            Dim RsMax As Integer = 10
            ' The Apt minimum depends on txtRs: 1.5 gives 100, and 3 or 0 gives 50. Both sides of
            ' And are always evaluated.
            Dim AptMin As Integer = If(txtRs.Text > 0 And txtRs.Text <= 2, 100, 50)
            Dim AptMax As Integer = 500
            Dim LwaMin As Integer = 10
            Dim LwaMax As Integer = 100

            If cmbCalculo.SelectedIndex = 0 Then
                ' In mode 0 the Vzu range comes from iModel for the selected cmbNW item, with
                ' index 0 read as the minimum and index 1 as the maximum.
                Dim Rango As Integer() = iModel.sacaVZUsR("VMPR", cmbNW.SelectedItem, "")
                VzuMin = Rango(0)
                VzuMax = Rango(1)
                Me.txtVzu.limiteMinimo = VzuMin
                Me.txtVzu.limiteMaximo = VzuMax
            Else
                ' The 1 to 10 range for txtRs matches the trackbar's 10 to 100 range in tenths.
                Me.txtRs.limiteMinimo = RsMin
                Me.txtRs.limiteMaximo = RsMax
            End If
            Me.txtApt.limiteMinimo = AptMin
            Me.txtApt.limiteMaximo = AptMax

            Me.txtLwaST.limiteMinimo = LwaMin
            Me.txtLwaST.limiteMaximo = LwaMax
            Me.txtLwaAB.limiteMinimo = LwaMin
            Me.txtLwaAB.limiteMaximo = LwaMax
        Catch Ex As clsError
            Throw Ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "ALMACEN"

    ''' <summary>
    ''' With Proyecto = 0, reuses an open "VMPROR" storage window among the MDI children or opens a
    ''' new child; otherwise opens a modal window with mode 9 and disposes it when closed.
    ''' </summary>
    Public Sub miAlmacen()
        Dim kk As Form
        If Proyecto = 0 Then
            For Each kk In Me.MdiParent.MdiChildren
                ' Only a frmAlmacenREG whose miProducto is "VMPROR" counts as a match, so storage
                ' windows for other products are left alone.
                If TypeOf (kk) Is frmAlmacenREG AndAlso (DirectCast(kk, frmAlmacenREG).miProducto = "VMPROR") Then
                    With DirectCast(kk, frmAlmacenREG)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Return
                End If
            Next

            Dim mialmacen As New frmAlmacenREG(almacenVMPR.getAlmacen, "VMPROR", 0, Nothing)
            mialmacen.MdiParent = Me.ParentForm
            mialmacen.Show()
            mialmacen.Focus()
        Else
            Dim mialmacen As New frmAlmacenREG(almacenVMPR.getAlmacen, "VMPROR", 9, Nothing)
            mialmacen.ShowDialog()
            mialmacen.Focus()
            mialmacen.Dispose()
        End If
    End Sub

#End Region
    Public Sub lanzame(l As DataRow)
        Try
            ' A row is only loaded back into the inputs when this form was opened from
            ' frmProyecto. Any error during loading is shown to the user.
            If llamado.Name = "frmProyecto" Then
                cmbNW.Text = l("D").ToString.ToString
                cmbMaterial.SelectedValue = l("MATERIAL").ToString
                cmbConexion.SelectedValue = l("CONEXION").ToString
                cmbDS.SelectedValue = l("DS").ToString
                cmbMotor.SelectedValue = l("MOTOR").ToString
                ' Mode 0 is selected so the Vzu value loaded below is the input that gets used.
                cmbCalculo.SelectedIndex = 0    'VZU
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                txtApt.Text = String.Format("{0:#0}", l("AP").ToString)
                txtLwaST.Text = String.Format("{0:#0}", l("LWAst").ToString)
                txtLwaAB.Text = String.Format("{0:#0}", l("LWAab").ToString)
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#Region "Control del TrackBar"
    ''' <summary>
    ''' The trackbar works in tenths: positions 10 to 100 stand for an RS of 1.0 to 10.0.
    ''' </summary>
    Public Sub trbHtIni()
        Me.trbRS.Maximum = 100
        Me.trbRS.Minimum = 10
        Me.trbRS.SmallChange = 1
        Me.trbRS.LargeChange = 5
        Me.trbRS.TickFrequency = 10
        ' A text of "2.5" puts the trackbar at 25; a value that is not positive puts it at 50,
        ' which is 5.0.
        Me.trbRS.Value = If(txtRs.Text * 10 > 0, txtRs.Text * 10, 50)
    End Sub
    ''' <summary>
    ''' Handles both Scroll and ValueChanged, so changing the position in code also updates txtRs.
    ''' </summary>
    Private Sub trbhT_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbRS.Scroll, trbRS.ValueChanged
        Try
            ' Position 25 writes "2.5". The TextChanged handler then sets the same position back,
            ' which raises no new change, so the two handlers stop there.
            Me.txtRs.Text = (Me.trbRS.Value / 10).ToString("#0.#")
            ' When RS falls in (0, 2] and Apt is already positive, Apt is raised to 100 to match
            ' the higher minimum that limitesForm sets.
            If txtApt.Text > 0 AndAlso (txtRs.Text > 0 And txtRs.Text <= 2) Then txtApt.Text = 100
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Mirrors typed text onto the trackbar; out-of-range values such as 12 (120) or non-numeric
    ''' text throw and are ignored, so the trackbar keeps its old position.
    ''' </summary>
    Private Sub txt_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRs.TextChanged
        Try
            Me.trbRS.Value = If(txtRs.Text * 10 > 0, txtRs.Text * 10, 50)
        Catch ex As Exception
        End Try
    End Sub
#End Region

End Class
