' Drives a form that lists product models from dtModels in a grid, lets the user narrow the list
' by clicking cells, and shows the selected row's flow and sound values in a detail panel. A
' change of current cell runs CARGAFICHA. FiltroSi builds a RowFilter clause and hands it to
' FILTRO, which chains clauses with AND. fichaRevisada calls limitesForm first so that the input
' boxes carry the current model's limits before they are checked. lanzame fills the inputs from a
' project row and then calls Calcula. Option Compare Text makes the = and <> string comparisons in
' this file case-insensitive.
Option Compare Text

Imports System.IO

Imports BELVOVIA.Calculators
Imports BELVOVIA.Calculators.SoldeVo.Compuertas
Imports BELVOVIA.Calculators.SoldeVo
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmBKPEN
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Clears the columns before adding new ones, so calling this again rebuilds the grid instead
    ''' of adding duplicates. misFiltros is the same array FiltroSi checks to decide which columns
    ''' may be filtered.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros)

        Dim colModelo As New controles.miCol(df, "MODELO", "", 40, True, controles.alin.Left)
        Dim colB As New controles.miCol(df, "B", "B", 35)
        Dim colH As New controles.miCol(df, "H", "H", 35)
        Dim colL As New controles.miCol(df, "L", "L", 40)
        Dim colArea As New controles.miCol(df, "AREA", "S", 40, False, controles.alin.Right, "[m²]")
        Dim colPeso As New controles.miCol(df, "PESO", "Kg", 40, False, controles.alin.Right, "[Kg]")

        Dim colVzu As New controles.miCol(df, "VZU", "Vzu", 45, False, controles.alin.Right, "[m³/h]")
        Dim colVs As New controles.miCol(df, "VS", "Vstirn", 45, False, controles.alin.Right, "[m/s]")
        Dim colAp As New controles.miCol(df, "AP", "Δpts", 45, False, controles.alin.Right, "[Pa]")
        Dim colLwaStr As New controles.miCol(df, "LWAstr", "Lwa[st]", 45, False, controles.alin.Right, "[dB(A)]")

        Dim colLwaAb As New controles.miCol(df, "LWAab", "Lwa[ab]", 45, False, controles.alin.Right, "[dB(A)]")
        pnLWAab.Visible = True
        ' Fits the column widths to the grid panel, less 15 pixels.
        df.reCol(pnGrid.Width - 15)
    End Sub

    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgSeleccion.CurrentCellChanged
        Try
            ' An empty table has no row to show, so the detail panel keeps its last values.
            If dtModels.Rows.Count <= 0 Then Exit Sub

            Dim Lin As DataRow
            ' The grid index counts rows in the filtered and sorted DefaultView, not in the table,
            ' so the row must be taken through the view. Any error, such as a missing current row
            ' while the grid rebinds, is silently ignored.
            Lin = dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row
            CARGAFICHA(Lin)

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Does nothing in BIM linear mode or on header clicks, where the row or column index is -1.
    ''' The row is stored only when the user answers Yes. The row is taken from CurrentRow through
    ''' the view, not from e.RowIndex.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgSeleccion.CellMouseDoubleClick
        If superFrm.withBIMLinear Then Exit Sub
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub

        Dim f As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1)
        f.ShowDialog()
        If f.DialogResult = DialogResult.Yes Then
            almacenBK.CargaUno(dtModels.DefaultView.Item(dgSeleccion.CurrentRow.Index).Row)
        End If
        f.Dispose()

    End Sub

    ''' <summary>
    ''' Every column read here must exist in the row; a missing one raises an error that is wrapped
    ''' into objError and rethrown.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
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

            ' Runs only after every field is filled; it passes spnResultado.Tag to
            ' Botonera.BontonClick.
            Botonera.BontonClick(spnResultado.Tag)
        Catch ex As clsError
            ' Errors already of the application's type pass through unchanged; any other error is
            ' stored in the shared objError, and that object is thrown instead.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its caption. Otherwise the clause is appended, so
    ''' with RowFilter "B=35" and Valor "H=40" the result is "B=35 AND H=40". The caption msjFiltro
    ''' grows by Texto on each call.
    ''' </summary>
    Public Sub FILTRO(ByVal Valor As String, ByVal Texto As String)
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text += Texto
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter += Valor
            End If
            ' The count is read after the new filter is applied, so it shows the rows still
            ' visible.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim Filtro As String = ""
            Dim sfiltro As String = ""
            Dim miC As DataGridViewCell = dgSeleccion.CurrentCell
            Dim NOMBRE = miC.DataGridView.Columns(miC.ColumnIndex).Name
            Dim CABECERA = miC.DataGridView.Columns(miC.ColumnIndex).HeaderText
            ' Only columns named in misFiltros can be filtered.
            If Array.Exists(misFiltros, Function(x) x = NOMBRE) Then
                ' Splits the current filter on " AND " and skips a column that already has a
                ' clause such as "B=...", so clicking it twice adds nothing.
                If Not Array.Exists(dtModels.DefaultView.RowFilter.Split(New String() {" AND "}, StringSplitOptions.None), Function(x) x.StartsWith(NOMBRE & "=")) Then
                    If miC.ValueType.Name = "String" Then
                        ' Text values are quoted and inner single quotes are doubled, so O'Neil
                        ' becomes 'O''Neil' and the filter expression stays valid.
                        Filtro = String.Format("{0}='{1}'", NOMBRE, Convert.ToString(miC.Value).Replace("'", "''"))
                    Else
                        ' Numbers use invariant culture, so 0.5 is written with a period rather
                        ' than the comma some locales use, which RowFilter would not read as a
                        ' decimal.
                        Filtro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", NOMBRE, miC.Value)
                    End If
                    ' The caption shows the header text and the raw value, not the column name.
                    sfiltro = String.Format("{0}={1} ", CABECERA, miC.Value)
                End If
            End If
            If Filtro <> "" Then Me.FILTRO(Filtro, sfiltro)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub Navegar(ByVal ruta As String)
        Try
            ' A path that does not exist is replaced by an empty string instead of being navigated
            ' to.
            visorHtml.Navigate(If(File.Exists(ruta), ruta, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#Region "CONFIGURACIÓN"

    Private Sub fichaRevisada()
        Try
            ' The limits are set before the checks below, because LimitesMira tests against them.
            limitesForm(Me.cmbModelo.SelectedValue)

            ' Blank boxes become 0, and 0 means "not given", so the range check below is skipped
            ' for them.
            If Me.txtVzu.Text = "" Then Me.txtVzu.Text = 0
            If Me.txtVstirn.Text = "" Then Me.txtVstirn.Text = 0
            If Me.txtApt.Text = "" Then Me.txtApt.Text = 0
            If Me.txtLwaST.Text = "" Then Me.txtLwaST.Text = 0


            ' The box must convert to a number; non-numeric text raises a cast error that is
            ' wrapped into objError. The out-of-range box gets focus, and the message includes its
            ' limit text.
            If Me.txtVzu.Text <> 0 Then If Not Me.txtVzu.LimitesMira Then Me.txtVzu.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vzu +" & vbCrLf & vbCrLf & Me.txtVzu.limiteText)
            If Me.txtVstirn.Text <> 0 Then If Not Me.txtVstirn.LimitesMira Then Me.txtVstirn.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Vs +" & vbCrLf & vbCrLf & Me.txtVstirn.limiteText)
            If Me.txtApt.Text <> 0 Then If Not Me.txtApt.LimitesMira Then Me.txtApt.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Apt " & vbCrLf & vbCrLf & Me.txtApt.limiteText)
            If Me.txtLwaST.Text <> 0 Then If Not Me.txtLwaST.LimitesMira Then Me.txtLwaST.Focus() : Throw New Exception(SacaError("5201", superFrm.textosTB) & " Lwa (ST) " & vbCrLf & vbCrLf & Me.txtLwaST.limiteText)
            ' At least one of the four inputs must be nonzero; if all are 0 the error is 5210.
            If Me.txtVzu.Text = 0 And _
               Me.txtVstirn.Text = 0 And _
               Me.txtApt.Text = 0 And Me.txtLwaST.Text = 0 Then Me.txtVzu.Focus() : Throw New Exception(SacaError("5210", superFrm.textosTB))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm(ByVal modelo As String)
        Try

            Dim VzuMin As Double
            Dim VzuMax As Double
            ' Each limit pair is read as index 0 = minimum and index 1 = maximum.
            Dim VstirnMin As Double = iModel.VsLim(0)
            Dim VstirnMax As Double = iModel.VsLim(1)
            Dim AptMin As Integer = iModel.AptLim(0)
            Dim AptMax As Integer = iModel.AptLim(1)
            Dim LwaSTMin As Integer = iModel.LwaLim(0)
            Dim LwaSTMax As Integer = iModel.LwaLim(1)

            ' The Vzu range depends on the chosen B and H values from both their combo and list
            ' controls, so it must be read again whenever those change.
            Dim extremos() As Integer = iModel.VzuLim(cmbB.SelectedItem, lstB.SelectedItem, cmbH.SelectedItem, lstH.SelectedItem)
            VzuMax = extremos(1)
            VzuMin = extremos(0)

            txtVzu.limiteMinimo = VzuMin
            txtVzu.limiteMaximo = VzuMax
            txtVstirn.limiteMinimo = VstirnMin
            txtVstirn.limiteMaximo = VstirnMax
            txtApt.limiteMinimo = AptMin
            txtApt.limiteMaximo = AptMax
            txtLwaST.limiteMinimo = LwaSTMin
            txtLwaST.limiteMaximo = LwaSTMax

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Public Sub miAlmacen()
        ' With Proyecto = 0 the store opens as an MDI child. An open store window for product "BK"
        ' is brought forward and restored rather than opened a second time.
        If Proyecto = 0 Then
            For Each f As Form In Me.MdiParent.MdiChildren
                If TypeOf f Is frmAlmacenBK Then
                    If DirectCast(f, frmAlmacenBK).miProducto = "BK" Then
                        With DirectCast(f, frmAlmacenBK)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next

            Dim alm As New frmAlmacenBK(almacenBK.getAlmacen, "BK")
            With alm
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            ' Outside that mode the store opens as a modal dialog with the extra argument 9, and
            ' the Using block disposes it when closed.
            Using alm As New frmAlmacenBK(almacenBK.getAlmacen, "BK", 9)
                alm.ShowDialog()
                alm.Focus()
            End Using
        End If
    End Sub

    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Acts only when the caller is the form named frmProyecto; otherwise the row is
            ' ignored.
            If llamado.Name = "frmProyecto" Then
                cmbModelo.SelectedValue = l("MODELO")
                btnASG.Checked = If(l("ASG") = "ASG", True, False)
                Me.cmbB.Text = l("B")
                ' After B and H are set, the first list entry is selected for each, and the
                ' calculation mode is fixed to Vzu before the flow is entered.
                Me.lstB.SelectedIndex = 0
                Me.cmbH.Text = l("H")
                Me.lstH.SelectedIndex = 0
                cmbCalculo.SelectedValue = "Vzu"
                txtVzu.Text = String.Format("{0:#,##0}", l("VZU").ToString)
                ' Rows whose table has an xTipo column bring their own CODIGO; other rows get the
                ' default code from codigoOn.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                ' Calcula runs last, after every input above is in place. Any error is shown as a
                ' message, not thrown.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Returns a fixed default code made only of constant segments, in the layout shown in the
    ''' comment below; a failure returns Nothing instead of throwing.
    ''' </summary>
    Public Function codigoOn() As String
        ' BKPEN-0000-000-000-SV-0-0-72-HAN-Z00-R0-00

        Dim codigo As String = Nothing
        Try
            codigo = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", "BKPEN", _
                                    "0000", _
                                    "000", _
                                    "000", _
                                    "SV", _
                                    "0", _
                                    "0", _
                                    "72", _
                                    "HAN", _
                                    "Z00", _
                                     "R0", _
                                    "00")
        Catch ex As Exception
            codigo = Nothing
        End Try
        Return codigo
    End Function

    ''' <summary>
    ''' Opens frmBKPENcode modally for the row. It returns False when the dialog ends with estado
    ''' False, by throwing an empty exception into the catch, or on any other error, and True
    ''' otherwise.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using frm As New frmBKPENcode(l)
                frm.ShowDialog()
                If Not frm.estado Then Throw New Exception
            End Using

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region
End Class
