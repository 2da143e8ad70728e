' Shows a set of catalogue models in a sortable grid, fills a detail panel for the current row,
' and checks the search fields before they are used. actDatos sorts the DataTable's DefaultView by
' misFiltros, rebuilds the columns through Estilo and binds the table. Grid events turn the
' on-screen row index into a DataRow through dtModels.DefaultView, so the row taken always matches
' the sorted order shown. CARGAFICHA and fichaRevisada rethrow clsError as is and wrap any other
' exception in the shared objError, so callers only ever catch clsError.
Imports Jet.OleDb
Imports System.IO
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmDBB
    Inherits belvovia.controles.frmBaseA

#Region "Atributos"
#End Region

    ''' <summary>
    ''' Binds a table to a grid. Columns are rebuilt on every call, so a new table or a new filter
    ''' set is always shown with the current column layout.
    ''' </summary>
    Protected Sub actDatos(ByVal dgw As miDGW, ByVal tabla As DataTable)
        Try
            If Not IsNothing(tabla) Then

                ' The sort is only set when there are rows. A null or empty table skips sorting
                ' but is still bound, which leaves the grid empty.
                If tabla.Rows.Count > 0 Then
                    tabla.DefaultView.Sort = String.Join(",", misFiltros)
                End If

            End If
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            ' Any failure while sorting, styling or binding is only shown in a message box and is
            ' not passed on to the caller.
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's columns. The seven fixed columns always appear, and each optional column
    ''' is added only when its search box has visibleGrid set or its dtModels column adds up to more
    ''' than zero. Every miCol gets the grid and is never read again, so any effect on the grid
    ''' comes from the miCol constructor.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True

        'El color de la fila impar
        df.miStilo(False, True, misFiltros, False)


        ' Columns are created in display order, so the order of these lines sets the grid's
        ' left-to-right layout.
        Dim colTIPO As New miCol(df, "TIPO", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
        Dim colL As New miCol(df, "L", "L", 30, True, alin.izqui, "mm", True, True, Nothing, "", False)
        Dim colB As New miCol(df, "B", "H", 30, True, alin.izqui, "mm", True, True, Nothing, "", False)
        Dim colS As New miCol(df, "CARAS", "S", 30, True, alin.izqui, "", True, True, Nothing, "", False)
        Dim colVzu As New miCol(df, "VZU", "Vzu", 30, False, alin.derech, "[m³/h]", True, False, Nothing, "", False)
        Dim colAPT As New miCol(df, "APT", "Δpt", 30, False, alin.derech, "[Pa]", True, False, Nothing, "", False)
        Dim colLWA As New miCol(df, "LWA", "Lwa", 30, False, alin.derech, "[dB(A)]", True, False, Nothing, "", False)

        ' Example: with txtX.visibleGrid False and X values 0, 0 and 1.5, the sum is 1.5 and the x
        ' column is shown. If every X is 0, the column is left out. The test reads dtModels, not
        ' the table being bound in actDatos.
        If Me.txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim colX As New miCol(df, "X", "x", 30, False, alin.derech, "[m]", True, False, Nothing, "", False)
        End If

        If Me.txtY.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim colY As New miCol(df, "Y", "y", 30, False, alin.derech, "[m]", True, False, Nothing, "", False)
        End If

        If Me.txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.derech, "[m/s]", True, False, Nothing, "", False)
        End If

        If Me.txtVMAXs.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAXS")) > 0 Then
            Dim colVmaxS As New miCol(df, "VMAXS", "VmaxS", 30, False, alin.derech, "[m/s]", True, False, Nothing, "", False)
        End If
        If Me.txtVMAXm.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAXM")) > 0 Then
            Dim colVmaxM As New miCol(df, "VMAXM", "VmaxM", 30, False, alin.derech, "[m/s]", True, False, Nothing, "", False)
        End If
        If Me.txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim colAtk As New miCol(df, "ATOK", "ΔtK", 30, False, alin.derech, "[k]", True, False, Nothing, "", False)
        End If
        If Me.txtXKR.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim colXkr As New miCol(df, "XKR", "Xkr", 30, False, alin.derech, "[m]", True, False, Nothing, "", False)
        End If
        If Me.txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colI As New miCol(df, "I", "I", 30, False, alin.derech, "", True, False, Nothing, "", False)
        End If
        If Me.txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colTv As New miCol(df, "TV", "TV", 30, False, alin.derech, "", True, False, Nothing, "", False)
        End If
        ' reCol gets the width of the right-hand panel minus 11, which runs only after every
        ' column exists.
        df.reCol(Me.spcGrande.Panel2.Width - 11)

    End Sub

    ''' <summary>
    ''' Keeps the detail panel in step with the selected grid row.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Exit Sub

            ' The grid shows the sorted DefaultView, so CurrentRow.Index is an index into the
            ' view, not into dtModels.Rows. Going through DefaultView.Item returns the row the
            ' user actually sees.
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            ' Any exception is swallowed, including a missing CurrentRow or a failure inside
            ' CARGAFICHA. The panel then keeps whatever was written before the failure.
            CARGAFICHA(Lin)

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' On a double-click on a data cell, asks for confirmation and then loads that model.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If superFrm.withBIMLinear Then Exit Sub
        ' A row or column index of -1 means a header was clicked, so nothing is loaded.
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Exit Sub

        '*****************************************************
        'Pregunto si desea cargar el producto seleccionado
        '*****************************************************
        Dim myForm As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)

        myForm.ShowDialog()

        If myForm.DialogResult = Windows.Forms.DialogResult.Yes Then
            ' Uses the same view-based row mapping as Gd_move, so the model loaded is the row
            ' under the cursor even after sorting.
            almacenDBB.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)

        End If
        ' Dispose runs whether the user answered Yes or not, because it comes after the If block.
        myForm.Dispose()

    End Sub
    'Carga la ficha de datos en el frame inferior derecho. Variable de entrada es la linea que trae solo una fila
    Public Sub CARGAFICHA(ByVal Lin As DataRow)

        Try
            ' VZU, LWA and APT always show a whole number. CInt rounds half to even, so 2.5 shows
            ' "2" and 3.5 shows "4".
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            ' For the optional fields, zero means no value and is shown as a blank. Example: X = 0
            ' shows "", X = 12.34 shows "12.3" and VMAX = 3.456 shows "3.46".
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
            If CDbl(Lin.Item("VMAXS")) = 0 Then
                rVmaxs.Text = ""
            Else
                rVmaxs.Text = CDbl(Lin.Item("VMAXS")).ToString("#0.00")
            End If
            If CDbl(Lin.Item("VMAXM")) = 0 Then
                rVmaxm.Text = ""
            Else
                rVmaxm.Text = CDbl(Lin.Item("VMAXM")).ToString("#0.00")
            End If
            If CDbl(Lin.Item("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin.Item("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin.Item("XKR")) = 0 Then
                rXkr.Text = ""
            Else
                rXkr.Text = CDbl(Lin.Item("XKR")).ToString("#0.0")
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

        Catch objErr As clsError
            Throw objErr
        Catch ex As Exception
            ' objError is shared state. Its Excepcion is overwritten with each new failure before
            ' the object is thrown.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(ByVal file As String)
        Try
            ' A path that does not exist is replaced by an empty string, so the viewer never tries
            ' to open a missing file.
            visorHtml.Navigate(If(System.IO.File.Exists(file), file, ""))
        Catch objErr As clsError
            msgError(objErr)
        Catch ex As Exception
            ' Errors here are shown to the user, tagged "Configurador", rather than passed to the
            ' caller.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the search fields before they are used. It returns normally only when every non-zero
    ''' field is within its limits, at least one field is non-zero and isLockAny(allTxt) is True.
    ''' Otherwise it focuses the field at fault where there is one and throws a clsError.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' limitesForm runs before any LimitesMira call below.
            limitesForm()
            ' Text is compared with a number, so it is converted to Double. Text that is not a
            ' number raises a conversion error, which reaches the caller wrapped in objError. A
            ' zero field skips the limit check.
            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    ' Fields are checked in a fixed order and the first one out of range stops the
                    ' method. The message joins text 5201, the field label, a blank line and the
                    ' field's limiteText.
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
                End If
            End If

            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
                End If
            End If

            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
                End If
            End If

            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtX.limiteText))
                End If
            End If

            If txtY.Text <> 0 Then
                If Not txtY.LimitesMira(0, 0, False) Then
                    txtY.Focus()
                    Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtY.limiteText))
                End If
            End If

            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
                End If
            End If

            If txtVMAXs.Text <> 0 Then
                If Not txtVMAXs.LimitesMira(0, 0, False) Then
                    txtVMAXs.Focus()
                    Throw New Exception(String.Format("{0} Vmax S{1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVMAXs.limiteText))
                End If
            End If
            If txtVMAXm.Text <> 0 Then
                If Not txtVMAXm.LimitesMira(0, 0, False) Then
                    txtVMAXm.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtVMAXm.limiteText))
                End If
            End If

            If txtATK.Text <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtATK.limiteText))
                End If
            End If

            If txtXKR.Text <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtXKR.limiteText))
                End If
            End If

            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtI.limiteText))
                End If
            End If

            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
                End If
            End If

            ' All twelve conversions run because And does not short-circuit. If every field is
            ' zero there is nothing to search on, and focus goes to Vzu.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtVMAXs.Text) = 0 And CDbl(txtVMAXm.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' Uses the same text 5210 as the all-zero case, so the user sees one message for both
            ' conditions.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", textosTB))
            End If

        Catch objErr As clsError
            ' A clsError that is already set up keeps its details. Any other exception is stored
            ' in objError and thrown as a clsError.
            Throw objErr
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


End Class
