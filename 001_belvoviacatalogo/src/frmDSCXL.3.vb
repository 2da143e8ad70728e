' Builds the model results grid, shows the selected row's values in read-only boxes, asks for
' confirmation before passing a double-clicked row to almacenDSC, and checks the numeric input
' boxes before use. Estilo decides which optional grid columns to show. Gd_move and the
' double-click handler both map the grid's current row through dtModels.DefaultView to the
' underlying DataRow, and Gd_move passes it to CARGAFICHA. In CARGAFICHA and fichaRevisada a value
' of zero means "not given": CARGAFICHA shows it as blank, and fichaRevisada skips the limit check
' for it.
Option Compare Text

Imports belvovia.controles

Partial Public Class frmDSCXL
    Inherits controles.frmBaseA

    ''' <summary>
    ''' Rebuilds the grid columns. The five fixed columns always appear. Each optional column
    ''' appears only if its input box has visibleGrid set or its values in dtModels sum to more than
    ''' zero. Field(Of Double) requires those columns to hold non-null Double values.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        ' Clearing first lets Estilo be called again without stacking duplicate columns.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        With df
            Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
            Dim colRan As New miCol(df, "RANURAS", "S", 20, True, alin.centro, SacaError("RANURAS", controles.superFrm.textosTB), True, True, Nothing, "", False)
            ' The header reads "Vzu" when cmbAire's selected value is "Z", and "Vab" for any other
            ' value.
            Dim colVzu As New miCol(df, "VZU", CStr(IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab")), 30, False, alin.izq, "[m³/h]", True, False, Nothing, "", False)
            Dim colAPT As New miCol(df, "APT", "Δpt", 30, False, alin.izq, "[Pa]", True, False, Nothing, "", False)
            Dim colLwa As New miCol(df, "LWA", "Lwa", 30, False, alin.izq, "[dB(A)]", True, False, Nothing, "", False)
            ' For example, X values of 0, 0 and 1.5 sum to 1.5, so the "x+y" column is added even
            ' when txtX.visibleGrid is False.
            If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
                Dim colX As New miCol(df, "X", "x+y", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)
            End If
            If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
                Dim colVmax As New miCol(df, "VMAX", "Vmax", 30, False, alin.izq, "[m/s]", True, False, Nothing, "", False)
            End If
            If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
                Dim colATOK As New miCol(df, "ATOK", "ΔtK", 30, False, alin.izq, "[k]", True, False, Nothing, "", False)
            End If
            If txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
                Dim colXKR As New miCol(df, "XKR", "Xkr", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)
            End If
            If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
                Dim colATOH As New miCol(df, "ATOH", "Δth", 30, False, alin.izq, "[k]", True, False, Nothing, "", False)
            End If
            If txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
                Dim colYH As New miCol(df, "YH", "Yh", 30, False, alin.izq, "[m]", True, False, Nothing, "", False)
            End If
            If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
                Dim colL As New miCol(df, "I", "I", 30, False, alin.izq, "", True, False, Nothing, "", False)
            End If
            If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
                Dim colTV As New miCol(df, "TV", "TV", 30, False, alin.izq, "", True, False, Nothing, "", False)
            End If
            ' reCol runs only after every column has been created, and it uses the width of the
            ' panel that holds the grid.
            df.reCol(spcGrande.Panel2.Width)
        End With
    End Sub

    ''' <summary>
    ''' Loads the detail boxes whenever the current cell moves. The grid index is read through
    ''' DefaultView because the grid shows the view's order, which can differ from dtModels.Rows.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' Skips the update when the table is empty or no row is current.
            If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then
                Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
                CARGAFICHA(Lin)

            End If
        Catch ex As datos.Excepcion.clsError
            ' Errors are shown here and not rethrown, because this is an event handler and nothing
            ' above it would catch them.
            msgError(ex)
        Catch ex As Exception
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub
    ''' <summary>
    ''' A click on a header has a RowIndex or ColumnIndex of -1, so only clicks on data cells open
    ''' the prompt.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

            ' Shows the warning text for code 5206. Only a Yes answer loads the current row into
            ' almacenDSC, and the dialog is disposed whichever button was pressed.
            Dim avisoUsr As New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            avisoUsr.ShowDialog()
            If avisoUsr.DialogResult = DialogResult.Yes Then
                almacenDSC.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row())
            End If
            avisoUsr.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' Copies one model row into the result boxes. VZU, LWA and APT always appear as whole numbers,
    ''' because CInt rounds half to even (12.5 becomes "12"). Every other value that is zero is
    ''' shown as blank.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            ' For example, X = 2.46 displays as "2.5", and X = 0 leaves the box empty.
            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                ' Vmax and TV keep two decimals, so 3.456 displays as "3.46".
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("ATOK")) = 0 Then
                rATK.Text = ""
            Else
                rATK.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin("XKR")) = 0 Then
                rXKR.Text = ""
            Else
                rXKR.Text = CDbl(Lin("XKR")).ToString("#0.0")
            End If
            If CDbl(Lin("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            End If
            If CDbl(Lin("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If
        Catch ex As datos.Excepcion.clsError
            ' A clsError is passed up unchanged. Any other exception is stored in the shared
            ' objError, and objError is thrown instead.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
    ''' <summary>
    ''' Shows an existing file in visorHtml. If the path does not exist, it navigates to an empty
    ''' address instead.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try

            If IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)

        End Try
    End Sub
    ''' <summary>
    ''' Sets every mCaja whose name starts with "txt" to "0". It looks only at direct children of
    ''' pnCalculo, and boxes already holding "0" are left untouched.
    ''' </summary>
    Public Sub variablesacero()
        '   Variables técnicas
        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") AndAlso c.Text <> "0" Then
                c.Text = 0
            End If
        Next
    End Sub
    ''' <summary>
    ''' Checks the input boxes in a fixed order. The first failure puts the focus on that box and
    ''' throws message 5201 with the field name and its limit text. A zero value skips its limit
    ''' check, but L is always checked.
    ''' </summary>
    Private Sub fichaRevisada()
        Try

            '   Chequea que las cajas son números
            If Not IsNumeric(txtL.Text) Then
                txtL.Text = 0
            End If

            ' limitesForm runs before the first LimitesMira call.
            limitesForm()
            '       Vent. diseño
            If Not txtL.LimitesMira(0, 0, False) Then
                txtL.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} L {vbCrLf}{vbCrLf}{txtL.limiteText}")
            End If
            '       Vzu
            If CDbl(txtVZU.Text) <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Vzu {vbCrLf}{vbCrLf}{txtVZU.limiteText}")
            End If
            '       Lwa
            If CDbl(txtLWA.Text) <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Lwa {vbCrLf}{vbCrLf}{txtLWA.limiteText}")
            End If
            '       Apt
            If CDbl(txtAPT.Text) <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Δpt (ZU) {vbCrLf}{vbCrLf}{txtAPT.limiteText}")
            End If
            '       X
            If CDbl(txtX.Text) <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} x {vbCrLf}{vbCrLf}{txtX.limiteText}")
            End If
            '       Vmax
            If CDbl(txtVMAX.Text) <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Vmax {vbCrLf}{vbCrLf}{txtVMAX.limiteText}")
            End If
            '       Δt k
            If CDbl(txtATK.Text) <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Δtk {vbCrLf}{vbCrLf}{txtATK.limiteText}")
            End If
            '       Xkr
            If CDbl(txtXKR.Text) <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Xkr {vbCrLf}{vbCrLf}{txtXKR.limiteText}")
            End If
            '       Δth
            If CDbl(txtATH.Text) <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Δth {vbCrLf}{vbCrLf}{txtATH.limiteText}")
            End If
            '       Yh
            If CDbl(txtYH.Text) <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Yh {vbCrLf}{vbCrLf}{txtYH.limiteText}")
            End If
            '       I
            If CDbl(txtI.Text) <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} I {vbCrLf}{vbCrLf}{txtI.limiteText}")
            End If
            '       Tv
            If CDbl(txtTV.Text) <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception($"{SacaError("5201", controles.superFrm.textosTB)} Tv {vbCrLf}{vbCrLf}{txtTV.limiteText}")
            End If

            ' Throws message 5210 when all eleven values are zero. And evaluates every CDbl here,
            ' so one non-numeric box throws even if an earlier value was nonzero.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And
              CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtATH.Text) = 0 And
              CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If

            ' Throws message 5210 again when isLockAny returns False for allTxt.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            ' Exceptions other than clsError are wrapped in objError, so callers only ever receive
            ' a clsError.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub


End Class
