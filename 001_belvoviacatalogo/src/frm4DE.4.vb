' Drives a form that lists models from dtModels in the dgModels grid and shows the selected row's
' values in read-only labels. The grid shows rows through dtModels.DefaultView, so every handler
' maps the grid's row index through that view, and filters always land in its RowFilter. FiltroSi
' builds one filter clause from the current cell, and FILTRO adds it to the clauses already
' active. fichaRevisada calls limitesForm before checking each input box against the current
' iModel limits. miAlmacen opens the store window for "4DE", either modal inside a project or as a
' single shared MDI child.
Option Compare Text

Partial Public Class frm4DE
    Inherits belvovia.controles.frmBaseA

#Region "Declaraciones"
#End Region

    ''' <summary>
    ''' Rebuilds the grid's columns from scratch, so it can be called again after cmbAire or any
    ''' box's visibleGrid changes. misFiltros goes to miStilo here, and FiltroSi uses the same array
    ''' to decide which columns can be filtered.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        ' The five fixed columns come first. The optional columns below are added only for input
        ' boxes whose visibleGrid is set.
        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, controles.alin.Izquierda, "", True, True, Nothing, "", False)
        Dim colNW As New controles.miCol(df, "NW", "NW", 30, True, controles.alin.Centro, "", True, True, Nothing, "", False)
        ' The header follows the air selection. With cmbAire's value "Z" the column reads "Vzu",
        ' and with any other value it reads "Vab". The data column is still VZU either way.
        Dim colVZU As New controles.miCol(df, "VZU", IIf(Me.cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, controles.alin.Derecha, "[m³/h]", True, False, Nothing, "", False)
        Dim colAPT As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.Derecha, "[Pa]", True, False, Nothing, "", False)
        Dim colLWA As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.Derecha, "[dB(A)]", True, False, Nothing, "", False)
        If Me.txtX.visibleGrid Then
            Dim colX As New controles.miCol(df, "X", "x", 30, False, controles.alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If Me.txtY.visibleGrid Then
            Dim colY As New controles.miCol(df, "Y", "y", 30, False, controles.alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If Me.txtVMAX.visibleGrid Then
            Dim colVMAX As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.Derecha, "[m/s]", True, False, Nothing, "", False)
        End If
        If Me.txtATK.visibleGrid Then
            Dim colATK As New controles.miCol(df, "ATOK", "ΔtK", 30, False, controles.alin.Derecha, "[k]", True, False, Nothing, "", False)
        End If
        If Me.txtXKR.visibleGrid Then
            Dim colXKR As New controles.miCol(df, "XKR", "Xkr", 30, False, controles.alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If Me.txtATH.visibleGrid Then
            Dim colATH As New controles.miCol(df, "ATOH", "Δth", 30, False, controles.alin.Derecha, "[k]", True, False, Nothing, "", False)
        End If
        If Me.txtYH.visibleGrid Then
            Dim colYH As New controles.miCol(df, "YH", "Yh", 30, False, controles.alin.Derecha, "[m]", True, False, Nothing, "", False)
        End If
        If Me.txtI.visibleGrid Then
            Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.Derecha, "", True, False, Nothing, "", False)
        End If
        If Me.txtTV.visibleGrid Then
            Dim colTV As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.Derecha, "", True, False, Nothing, "", False)
        End If

        ' Sizing runs last so that it takes in every column added above, using the current width
        ' of the right-hand panel.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    ''' <summary>
    ''' Keeps the readout labels in step with the grid's current row. The row is read through
    ''' DefaultView, because after filtering or sorting the grid index no longer matches the index
    ''' in dtModels.Rows.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count > 0 Then
                Dim Lin As DataRow = dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row
                ' Any failure here is swallowed, for example no current row or a null field. In
                ' that case the labels keep the values of the previous row.
                Me.CARGAFICHA(Lin)
            End If
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Double-clicking a data cell, not a header (both indexes are at least 0), asks for
    ''' confirmation with message 5206. It does this only when withBIMLinear is off.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not controles.superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim frmN As New controles.frmAvisoNw(MyBase.SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            frmN.ShowDialog()
            ' Only a Yes answer passes the current view row to almacen4DE.cargaUno. The dialog is
            ' disposed whatever the answer.
            If frmN.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                Me.almacen4DE.cargaUno(Me.dtModels.DefaultView(Me.dgModels.CurrentRow.Index).Row)
            End If
            frmN.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Writes one model row into the result labels. Any exception other than clsError is wrapped in
    ''' objError and rethrown, so a null or non-numeric field reaches the caller as objError.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            ' CInt rounds half to even before formatting with "#0". A VZU of 2.5 shows as "2" and
            ' 3.5 shows as "4".
            Me.rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            Me.rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            Me.rApt.Text = CInt(Lin("APT")).ToString("#0")
            ' For every optional value, zero means "not given" and shows a blank label. Otherwise
            ' it shows one decimal in the current culture. For example, X = 12.36 shows "12.4" and
            ' X = 0 shows "".
            If CDbl(Lin("X")) = 0 Then Me.rX.Text = "" Else Me.rX.Text = CDbl(Lin("X")).ToString("#0.0")
            If CDbl(Lin("Y")) = 0 Then Me.rY.Text = "" Else Me.rY.Text = CDbl(Lin("Y")).ToString("#0.0")
            ' VMAX and TV keep two decimals, so 3.456 shows as "3.46".
            If CDbl(Lin("VMAX")) = 0 Then Me.rVmax.Text = "" Else Me.rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            If CDbl(Lin("ATOK")) = 0 Then Me.rAtk.Text = "" Else Me.rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            If CDbl(Lin("XKR")) = 0 Then Me.rXkr.Text = "" Else Me.rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            If CDbl(Lin("ATOH")) = 0 Then Me.rATH.Text = "" Else Me.rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            If CDbl(Lin("YH")) = 0 Then Me.rYH.Text = "" Else Me.rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            If CDbl(Lin("I")) = 0 Then Me.rI.Text = "" Else Me.rI.Text = CDbl(Lin("I")).ToString("#0.0")
            If CDbl(Lin("TV")) = 0 Then Me.rTv.Text = "" Else Me.rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
        Catch cEx As datos.Excepcion.clsError
            Throw cEx
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Shows a local file in visorHtml when the file exists, and otherwise navigates to an empty
    ''' address. Errors are shown to the user rather than rethrown, and other exceptions carry the
    ''' tag "Configurador".
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            If System.IO.File.Exists(file) Then
                Me.visorHtml.Navigate(file)
            Else
                Me.visorHtml.Navigate("")
            End If
        Catch ex As datos.Excepcion.clsError
            Me.msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador" : objError.Excepcion = ex : Me.msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the input boxes before use and throws on the first problem, after giving focus to the
    ''' box at fault. The boxes are checked in a fixed order, so only the first failing box is
    ''' reported.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' The limits must be refreshed from iModel first, because LimitesMira compares each
            ' box against limiteMinimo and limiteMaximo.
            limitesForm()
            'LIMITES TEXTOS
            If Me.txtVZU.Text <> 0 Then If Me.txtVZU.LimitesMira(0, 0, False) = False Then Me.txtVZU.Focus() : Throw New Exception(String.Format("{0} Vzu {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtVZU.limiteText))
            ' As with Vzu above, a box whose text equals 0 skips the range check. Any other value
            ' must pass LimitesMira. Otherwise the message is text 5201, the field label, a blank
            ' line and the box's limiteText. Each Text is compared as a number, so text that
            ' cannot convert throws and comes back wrapped in objError.
            If Me.txtLWA.Text <> 0 Then If Me.txtLWA.LimitesMira(0, 0, False) = False Then Me.txtLWA.Focus() : Throw New Exception(String.Format("{0} Lwa {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtLWA.limiteText))
            If Me.txtAPT.Text <> 0 Then If Me.txtAPT.LimitesMira(0, 0, False) = False Then Me.txtAPT.Focus() : Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtAPT.limiteText))
            If Me.txtX.Text <> 0 Then If Me.txtX.LimitesMira(0, 0, False) = False Then Me.txtX.Focus() : Throw New Exception(String.Format("{0} x {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtX.limiteText))
            If Me.txtY.Text <> 0 Then If Me.txtY.LimitesMira(0, 0, False) = False Then Me.txtY.Focus() : Throw New Exception(String.Format("{0} y {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtY.limiteText))
            If Me.txtVMAX.Text <> 0 Then If Me.txtVMAX.LimitesMira(0, 0, False) = False Then Me.txtVMAX.Focus() : Throw New Exception(String.Format("{0} Vmax {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtVMAX.limiteText))
            If Me.txtATK.Text <> 0 Then If Me.txtATK.LimitesMira(0, 0, False) = False Then Me.txtATK.Focus() : Throw New Exception(String.Format("{0} Δtk {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtATK.limiteText))
            If Me.txtXKR.Text <> 0 Then If Me.txtXKR.LimitesMira(0, 0, False) = False Then Me.txtXKR.Focus() : Throw New Exception(String.Format("{0} Xkr {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtXKR.limiteText))
            If Me.txtATH.Text <> 0 Then If Me.txtATH.LimitesMira(0, 0, False) = False Then Me.txtATH.Focus() : Throw New Exception(String.Format("{0} Δth {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtATH.limiteText))
            If Me.txtYH.Text <> 0 Then If Me.txtYH.LimitesMira(0, 0, False) = False Then Me.txtYH.Focus() : Throw New Exception(String.Format("{0} Yh {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtYH.limiteText))
            If Me.txtI.Text <> 0 Then If Me.txtI.LimitesMira(0, 0, False) = False Then Me.txtI.Focus() : Throw New Exception(String.Format("{0} I {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtI.limiteText))
            If Me.txtTV.Text <> 0 Then If Me.txtTV.LimitesMira(0, 0, False) = False Then Me.txtTV.Focus() : Throw New Exception(String.Format("{0} Tv {1}{2}", Me.SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, Me.txtTV.limiteText))


            ' The twelve comparisons use And, so all are evaluated. If every box is zero, the
            ' check fails with message 5210 and focus goes to Vzu.
            If Me.txtVZU.Text = 0 And Me.txtAPT.Text = 0 And Me.txtLWA.Text = 0 And Me.txtX.Text = 0 And Me.txtY.Text = 0 And _
            Me.txtVMAX.Text = 0 And Me.txtATK.Text = 0 And Me.txtXKR.Text = 0 And Me.txtATH.Text = 0 And _
            Me.txtYH.Text = 0 And Me.txtI.Text = 0 And Me.txtTV.Text = 0 Then Me.txtVZU.Focus() : Throw New Exception(MyBase.SacaError("5210", controles.superFrm.textosTB))

            ' A second condition also raises message 5210: isLockAny over allTxt must return True.
            If Me.isLockAny(allTxt) = False Then Throw New Exception(Me.SacaError("5210", controles.superFrm.textosTB))

        Catch cEx As datos.Excepcion.clsError
            Throw cEx
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies each iModel limit pair onto its box. Index 0 of each array is the minimum and index 1
    ''' the maximum.
    ''' </summary>
    Private Sub limitesForm()
        Try
            'LIMITES TEXTOS
            Me.txtVZU.limiteMinimo = Me.iModel.VZULim(0) : Me.txtVZU.limiteMaximo = Me.iModel.VZULim(1)
            Me.txtLWA.limiteMinimo = Me.iModel.LwaLim(0) : Me.txtLWA.limiteMaximo = Me.iModel.LwaLim(1)
            Me.txtAPT.limiteMinimo = Me.iModel.AptLim(0) : Me.txtAPT.limiteMaximo = Me.iModel.AptLim(1)
            Me.txtX.limiteMinimo = Me.iModel.XLim(0) : Me.txtX.limiteMaximo = Me.iModel.XLim(1)
            Me.txtY.limiteMinimo = Me.iModel.YLim(0) : Me.txtY.limiteMaximo = Me.iModel.YLim(1)
            Me.txtVMAX.limiteMinimo = Me.iModel.VmaxLim(0) : Me.txtVMAX.limiteMaximo = Me.iModel.VmaxLim(1)
            Me.txtATK.limiteMinimo = Me.iModel.AtkLim(0) : Me.txtATK.limiteMaximo = Me.iModel.AtkLim(1)
            Me.txtXKR.limiteMinimo = Me.iModel.XkrLim(0) : Me.txtXKR.limiteMaximo = Me.iModel.XkrLim(1)
            Me.txtATH.limiteMinimo = Me.iModel.AthLim(0) : Me.txtATH.limiteMaximo = Me.iModel.AthLim(1)
            Me.txtYH.limiteMinimo = Me.iModel.YhLim(0) : Me.txtYH.limiteMaximo = Me.iModel.YhLim(1)
            Me.txtI.limiteMinimo = Me.iModel.ILim(0) : Me.txtI.limiteMaximo = Me.iModel.ILim(1)
            Me.txtTV.limiteMinimo = Me.iModel.TvLim(0) : Me.txtTV.limiteMaximo = Me.iModel.TvLim(1)
        Catch cEx As datos.Excepcion.clsError
            Throw cEx
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Opens the store list for product "4DE". When Proyecto is non-zero, it opens a modal window
    ''' of type Proyecto that is disposed once closed.
    ''' </summary>
    Public Sub miAlmacen()
        Dim frmN As frmAlmDif
        If Me.Proyecto <> 0 Then
            Dim dt As DataTable = Me.almacen4DE.getAlmacen
            frmN = New frmAlmDif(dt, "4DE", tipoForm.Proyecto)
            frmN.ShowDialog() : frmN.Focus() : frmN.Dispose()
        Else
            ' Outside a project, only one store window per product is kept. An existing MDI child
            ' for "4DE" is shown, restored to normal size and focused, and the method returns
            ' without creating another.
            For Each Fr As Form In Me.MdiParent.MdiChildren
                If TypeOf Fr Is frmAlmDif AndAlso CType(Fr, frmAlmDif).miProducto = "4DE" Then
                    Dim miFormDIF As frmAlmDif = CType(Fr, frmAlmDif)
                    miFormDIF.Show() : miFormDIF.Focus() : miFormDIF.WindowState = FormWindowState.Normal : Exit Sub
                End If
            Next
            Dim dt As DataTable = Me.almacen4DE.getAlmacen
            frmN = New frmAlmDif(dt, "4DE", tipoForm.Normal)
            ' The new window is non-modal and not disposed here, so it stays open as an MDI child
            ' of this form's parent.
            frmN.MdiParent = Me.ParentForm : frmN.Show() : frmN.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Función para actualizar el filtro
    ''' </summary>
    ''' <param name="Valor"></param>
    ''' <param name="Texto"></param>
    ''' <remarks></remarks>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            ' An empty Valor clears both the filter text and RowFilter. Any other value adds to
            ' what is already active.
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                Me.msjFiltro.Text &= Texto
                ' Clauses are chained with AND. For example, with RowFilter "NW=4", Valor
                ' "TIPO='A'" gives "NW=4 AND TIPO='A'".
                If Me.dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                Me.dtModels.DefaultView.RowFilter &= Valor
            End If
            ' The total shows text 5203 and the row count after filtering.
            Me.msjTotal.Text = String.Format("{0}:{1}", MyBase.SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            ' An invalid expression is reported rather than thrown. Texto has already been
            ' appended to msjFiltro by then.
            Me.msgError(ex.Message) : Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Builds an equality filter from the grid's current cell and passes it to FILTRO. It does
    ''' nothing when no rows are visible.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim miCampo As String
            If Me.dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim miTipo As String = "", miTipoText As String = ""
            With Me.dgModels.CurrentCell
                miCampo = .DataGridView.Columns(.ColumnIndex).Name
                Dim miCabeText As String = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' A column is filterable only if its name is in misFiltros and does not already
                ' appear in RowFilter. The check looks for a clause that starts with the field
                ' name followed by =, so X is not counted as present while a clause on XKR is active.
                If Array.Exists(misFiltros, Function(o) o.Equals(miCampo)) AndAlso (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & miCampo & "=") = False Then
                    ' Text values are quoted and any inner quote is doubled. For example, O'Neil
                    ' becomes TIPO='O''Neil'.
                    If .ValueType.Name = "String" Then
                        miTipo = String.Format("{0}='{1}'", miCampo, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        ' Numbers use invariant culture so that the clause always has a "."
                        ' decimal point, as RowFilter expects. For example, 1.5 stays "X=1.5" even
                        ' under a comma culture.
                        miTipo = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miCampo, .Value)
                    End If
                    ' The text shown to the user uses the visible header and the cell's value as
                    ' formatted by the current culture.
                    miTipoText = String.Format("{0}={1} ", miCabeText, .Value)
                End If
            End With
            If miTipo <> "" Then
                Call Me.FILTRO(miTipo, miTipoText)
            End If
        Catch ex As Exception
            Me.msgError(ex.Message)
        End Try
    End Sub

End Class
