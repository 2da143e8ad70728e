' Drives the model list of the DQJF form: it builds the grid columns, shows the selected row's
' values in the readout fields, checks the entered search values against the current model's
' limits, opens the storage window and narrows the grid with filters built from the current cell.
' Grid selection flows through Gd_move into CARGAFICHA, and a double-click can pass the same row
' to almacenDQJ.cargaUno. fichaRevisada calls limitesForm first, so every LimitesMira check uses
' the limits of iModel. FiltroSi builds one condition and hands it to FILTRO, which adds it to
' dtModels.DefaultView.RowFilter. The same view also maps grid rows back to DataRows. Option
' Compare Text makes every string "=" and "<>" here case-insensitive, so "z" matches "Z" and
' "dqjf" matches "DQJF".
Option Compare Text
Imports belvovia.controles
Imports ZenlaTo.Difusores
Imports belvovia.datos
Partial Public Class frmDQJF
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Passed to isLockAny as the last check in fichaRevisada, so its contents decide whether an
    ''' otherwise valid entry is still rejected.
    ''' </summary>
    Protected allTxt As List(Of mCaja)
    ''' <summary>
    ''' Zero sends miAlmacen down the MDI-child path; any other value opens the storage window
    ''' modally in project mode.
    ''' </summary>
    Private Proyecto As Integer

    ''' <summary>
    ''' Each miCol is built with the grid as its first argument and its variable is never read
    ''' again, so the constructor alone places the column. The optional columns appear only when the
    ''' matching text box has visibleGrid set.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        ' misFiltros is the same array FiltroSi checks, so it decides which columns can be
        ' filtered by a double-click or a menu.
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.left, "", True, True, Nothing, "", False)
        Dim colNw As New miCol(df, "NW", "NW/LBR", 30, True, alin.right, "Nenngröße/Lochbild reduziert", True, True, Nothing, "", False)
        ' Only the header changes with the air type: "Z" gives "Vzu" and anything else gives
        ' "Vab". The column key stays "VZU", so CARGAFICHA and filter expressions do not depend on
        ' the selection.
        Dim colVzu As New miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.center, "[m³/h]", True, False, Nothing, "", False)
        Dim colApt As New miCol(df, "APT", "Δpt", 30, False, alin.center, "[Pa]", True, False, Nothing, "", False)
        Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.center, "[dB(A)]", True, False, Nothing, "", False)
        If txtX.visibleGrid Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtY.visibleGrid Then
            Dim colY As New miCol(df, "Y", "y", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtVMAX.visibleGrid Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.center, "[m/s]", True, False, Nothing, "", False)
        End If
        If txtATH.visibleGrid Then
            ' The key is "ATOH" although the box is txtATH; CARGAFICHA reads the same "ATOH"
            ' field.
            Dim colAth As New miCol(df, "ATOH", "Δth", 30, False, alin.center, "[k]", True, False, Nothing, "", False)
        End If
        If txtYH.visibleGrid Then
            Dim colYh As New miCol(df, "YH", "Yh", 30, False, alin.center, "[m]", True, False, Nothing, "", False)
        End If
        If txtI.visibleGrid Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.center, "", True, False, Nothing, "", False)
        End If
        If txtTV.visibleGrid Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.center, "", True, False, Nothing, "", False)
        End If


        ' Runs after every column exists, so the width of the right panel is shared among the
        ' final set of columns.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    ''' <summary>
    ''' Any exception is swallowed, including one from a missing current row while the grid is
    ''' rebuilt. The readout can then keep older values.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Return
            ' The grid row index is looked up in DefaultView, not dtModels.Rows. This depends on
            ' the grid rows following the view's sorted and filtered order.
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            Me.CARGAFICHA(Lin)
        Catch ex As Exception

        End Try
    End Sub
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Negative indexes mean a header was clicked, so header double-clicks do nothing. The
        ' confirmation dialog appears only when withBIMLinear is off.
        If Not belvovia.controles.superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim bim As New frmAvisoNw(MyBase.SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            bim.ShowDialog()
            If bim.DialogResult = DialogResult.Yes Then
                Me.almacenDQJ.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            ' A form shown with ShowDialog is not disposed when it closes, so it is released here.
            bim.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' VZU, LWA and APT are always shown as whole numbers, and CInt rounds half to even (12.5 gives
    ''' "12", 13.5 gives "14"). The other fields are left blank when they are zero, so a real zero
    ''' cannot be told apart from no value. VMAX 3.456 shows as "3.46" and X 1.26 shows as "1.3".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            If CDbl(Lin.Item("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin.Item("X")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("Y")) = 0 Then
                rY.Text = ""
            Else
                rY.Text = CDbl(Lin.Item("Y")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin.Item("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")
            End If

        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError

        End Try

    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A missing file is replaced by an empty string, so the viewer is never sent to a path
            ' that does not exist.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch exA As Excepcion.clsError
            MyBase.msgError(exA)
        Catch ex As Exception
            ' MsgAnexo is set before msgError so the message carries this context.
            MyBase.objError.MsgAnexo = "Configurador"
            MyBase.objError.Excepcion = ex
            MyBase.msgError(MyBase.objError)
        End Try
    End Sub

    ''' <summary>
    ''' The first failing field gets focus and raises message 5201 with the field label and its
    ''' limitText. Fields whose text equals 0 are skipped, and if all ten are zero, message 5210 is
    ''' raised. Every failure reaches the caller as a clsError, so the caller must catch it.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' The text is converted to a number for this comparison, so "0" and "0.0" both count
            ' as empty and skip the range check.
            If txtVZU.Text <> 0 Then
                ' Focus is set before Throw so the user lands on the field that failed.
                If Not txtVZU.LimitesMira(0, 0, False) Then txtVZU.Focus() : Throw New Exception(String.Format("{0} Vzu {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtVZU.limiteText))
            End If
            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then txtLWA.Focus() : Throw New Exception(String.Format("{0} Lwa {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtLWA.limiteText))
            End If
            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then txtAPT.Focus() : Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtAPT.limiteText))
            End If
            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then txtX.Focus() : Throw New Exception(String.Format("{0} x {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtX.limiteText))
            End If
            If txtY.Text <> 0 Then
                If Not txtY.LimitesMira(0, 0, False) Then txtY.Focus() : Throw New Exception(String.Format("{0} y {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtY.limiteText))
            End If
            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then txtVMAX.Focus() : Throw New Exception(String.Format("{0} Vmax {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtVMAX.limiteText))
            End If
            If txtATH.Text <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then txtATH.Focus() : Throw New Exception(String.Format("{0} Δth {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtATH.limiteText))
            End If
            If txtYH.Text <> 0 Then
                If Not txtYH.LimitesMira(0, 0, False) Then txtYH.Focus() : Throw New Exception(String.Format("{0} Yh {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtYH.limiteText))
            End If
            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then txtI.Focus() : Throw New Exception(String.Format("{0} I {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtI.limiteText))
            End If
            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then txtTV.Focus() : Throw New Exception(String.Format("{0} Tv {1}{2}", MyBase.SacaError("5201", belvovia.controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtTV.limiteText))
            End If

            If (txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0) Then txtVZU.Focus() : Throw New Exception(MyBase.SacaError("5210", belvovia.controles.superFrm.textosTB))
            ' Uses the same 5210 message as the all-zero case, so the user cannot tell the two
            ' failures apart.
            If Not isLockAny(allTxt) Then Throw New Exception(MyBase.SacaError("5210", belvovia.controles.superFrm.textosTB))
        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError
        End Try
    End Sub

    ''' <summary>
    ''' Index 0 of each iModel limit pair is the minimum and index 1 is the maximum. The boxes keep
    ''' these limits until the next call, so iModel must be the current model first.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = Me.iModel.VZULim(0)
            txtVZU.limiteMaximo = Me.iModel.VZULim(1)

            txtLWA.limiteMinimo = Me.iModel.LwaLim(0)
            txtLWA.limiteMaximo = Me.iModel.LwaLim(1)

            txtAPT.limiteMinimo = Me.iModel.AptLim(0)
            txtAPT.limiteMaximo = Me.iModel.AptLim(1)

            txtX.limiteMinimo = Me.iModel.XLim(0)
            txtX.limiteMaximo = Me.iModel.XLim(1)

            txtY.limiteMinimo = Me.iModel.YLim(0)
            txtY.limiteMaximo = Me.iModel.YLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)

            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)

        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError
        End Try
    End Sub

    Public Sub miAlmacen()
        ' On this path at most one storage window per product is opened, because an open frmAlmDif
        ' for "DQJF" is restored and focused instead of creating another.
        If (Proyecto = 0) Then
            For Each k As System.Windows.Forms.Form In Me.MdiParent.MdiChildren
                ' AndAlso keeps the CType cast from running on child forms of other types.
                If TypeOf k Is frmAlmDif AndAlso (CType(k, frmAlmDif).miProducto = "DQJF") Then
                    Dim alm As frmAlmDif = CType(k, frmAlmDif)
                    alm.Show()
                    alm.Focus()
                    ' Restores the window if it was minimized or maximized.
                    alm.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            ' The table is loaded only when no existing window was found, so reusing a window does
            ' not reload it.
            Dim dt As DataTable = Me.almacenDQJ.getAlmacen()

            Dim frmDIFU As New frmAlmDif(dt, "DQJF", tipoForm.Normal)
            frmDIFU.MdiParent = Me.ParentForm
            frmDIFU.Show()
            frmDIFU.Focus()
        Else
            Dim dt As DataTable = Me.almacenDQJ.getAlmacen()

            Dim frmDIFU2 As New frmAlmDif(dt, "DQJF", tipoForm.Proyecto)
            frmDIFU2.ShowDialog()
            frmDIFU2.Focus()
            frmDIFU2.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' An empty Valor clears both the label and the filter. Otherwise the text and the expression
    ''' are added to what is already there. For example, "TIPO='A'" followed by "NW=200" becomes
    ''' "TIPO='A' AND NW=200". Errors are shown to the user, not thrown.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
            End If
            ' Shows the number of rows left in the filtered view.
            msjTotal.Text = String.Format("{0}:{1}", MyBase.SacaError("5203", belvovia.controles.superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            MyBase.msgError(ex.Message)
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            Dim i As New ColumnaFiltro
            ' Returns when the view is empty, because there is no cell to take a value from.
            If dtModels.DefaultView.Count < 1 Then Return
            Dim Valor As String = ""
            Dim ValorText As String = ""
            Dim df As DataGridViewCell = dgModels.CurrentCell
            i.nombre = df.DataGridView.Columns(df.ColumnIndex).Name
            Dim arrText As String = df.DataGridView.Columns(df.ColumnIndex).HeaderText
            ' Only columns listed in misFiltros can be filtered.
            If Array.Exists(misFiltros, AddressOf i.esColumna) Then
                ' The leading spaces make the match start at a name boundary. A condition on this
                ' column therefore is not added twice, and a longer column name that ends with
                ' this one does not block it.
                If Not (" " & dtModels.DefaultView.RowFilter).Contains(" " & i.nombre & "=") Then
                    ' Strings are quoted, with single quotes doubled ("O'Neil" becomes 'O''Neil').
                    ' Numbers use the invariant culture, so 2,5 entered under a comma-decimal
                    ' culture is written as 2.5, the form RowFilter expects.
                    If df.ValueType.Name = "String" Then Valor = String.Format("{0}='{1}'", i.nombre, Convert.ToString(df.Value).Replace("'", "''")) Else Valor = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", i.nombre, df.Value)
                    ' The label uses the column header and the value's default text, not the
                    ' column key.
                    ValorText = String.Format("{0}={1} ", arrText, df.Value)
                End If
            End If
            If Valor <> "" Then FILTRO(Valor, ValorText)
        Catch ex As Exception
            MyBase.msgError(ex.Message)
        End Try
    End Sub

End Class
