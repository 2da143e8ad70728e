' Drives a model-selection form: it builds the grid columns, fills a read-only detail panel from
' the selected row, loads a row on confirmed double-click and checks the entered search values.
' Estilo rebuilds a grid's columns from the contents of dtModels. Moving the current cell in
' dgModels sends the matching DataRow to CARGAFICHA. fichaRevisada runs limitesForm before testing
' each textbox against its limits. Failures from CARGAFICHA and fichaRevisada leave as the shared
' objError, except a clsError that is already of that type.
Imports System.Data.SqlClient
Imports System.IO
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Partial Public Class frmWGA
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Rebuilds the grid's columns from scratch. TIPO, H, L, VZU, APT and LWA are always added.
    ''' Each later column is added only when its filter textbox is flagged visibleGrid or its column
    ''' in dtModels sums above zero.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)
        ' Clearing first makes repeated calls start from an empty column set.
        df.Columns.Clear()

        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)
        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 35, True, controles.alin.izq, "", True, True, Nothing, "", False)

        Dim colH As New controles.miCol(df, "H", "H", 30, True, controles.alin.cnt, "", True, True, Nothing, "", False)

        Dim colL As New controles.miCol(df, "L", "L", 30, True, controles.alin.cnt, "", True, True, Nothing, "", False)

        Dim colVzu As New controles.miCol(df, "VZU", "Vzu", 30, False, controles.alin.der, "[m³/h]", True, False, Nothing, "", False)

        Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.der, "[Pa]", True, False, Nothing, "", False)

        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.der, "[dB(A)]", True, False, Nothing, "", False)

        ' For example, if every row has X = 0 and txtX is not visibleGrid, the sum is 0 and no X
        ' column is created.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            ' The header reads "x" only when cmbTecho is "NO" and cmbTemperatura is "F". Any other
            ' combination gives "x(x+y)".
            Dim colX As New controles.miCol(df, "X", If(cmbTecho.SelectedValue.Equals("NO") AndAlso cmbTemperatura.SelectedValue.Equals("F"), "x", "x(x+y)"), 30, False, controles.alin.der, "[m]", True, False, Nothing, "", False)
        End If

        If txtY.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim colY As New controles.miCol(df, "Y", "y", 30, False, controles.alin.der, "[m]", True, False, Nothing, "", False)
        End If

        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.der, "[m/s]", True, False, Nothing, "", False)
        End If

        If txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim colAtok As New controles.miCol(df, "ATOK", "Δtk", 30, False, controles.alin.der, "[k]", True, False, Nothing, "", False)
        End If

        If txtXKR.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
            Dim colXkr As New controles.miCol(df, "XKR", "Xkr", 30, False, controles.alin.der, "[m]", True, False, Nothing, "", False)
        End If

        If txtATH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
            Dim colAtoh As New controles.miCol(df, "ATOH", "Δth", 30, False, controles.alin.der, "[k]", True, False, Nothing, "", False)
        End If

        If txtYH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
            Dim colYh As New controles.miCol(df, "YH", "Yh", 30, False, controles.alin.der, "[m]", True, False, Nothing, "", False)
        End If

        If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.der, "", True, False, Nothing, "", False)
        End If

        If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colTv As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.der, "", True, False, Nothing, "", False)
        End If

        ' Column widths are fitted to the right panel's width less 12 pixels.
        df.reCol(spcGrande.Panel2.Width - 12)
    End Sub


    ''' <summary>
    ''' Handles dgModels.CurrentCellChanged and refreshes the detail panel for the new current row.
    ''' Errors are swallowed, so the panel keeps its previous values when no row is current or
    ''' CARGAFICHA fails.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged

        Try
            If dtModels.Rows.Count > 0 Then
                Dim linSL As DataRow
                ' The grid index is resolved through DefaultView rather than dtModels.Rows, so the
                ' row matches what the grid shows after sorting or filtering.
                linSL = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
                CARGAFICHA(linSL)
            End If
        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Handles a double-click on a data cell; header clicks have index -1 and are skipped. It runs
    ''' only when withBIMLinear is off.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick

        If Not controles.superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            ' Message 5206 is shown as a modal dialog, and only a Yes answer passes the current
            ' view row to almacenWGA.cargaUno.
            With New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
                .ShowDialog()
                If .DialogResult = DialogResult.Yes Then
                    almacenWGA.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                End If

                ' The dialog is disposed explicitly because a form shown with ShowDialog is not
                ' disposed on close.
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Copies one model row into the result labels. VZU, LWA and APT are always shown, converted
    ''' with CInt, which rounds half to even (2.5 gives "2"). The remaining fields are blanked when
    ''' zero so absent values show as empty.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                ' "#0.0#" keeps one or two decimals: 3 gives "3.0" and 3.456 gives "3.46".
                rX.Text = CDbl(Lin("X")).ToString("#0.0#")
            End If

            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                ' Always two decimals, so 0.5 shows as "0.50".
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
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

        Catch ex As Exception
            ' Any failure, such as a missing column or a DBNull value that CInt/CDbl cannot
            ' convert, is wrapped in the shared objError and rethrown to the caller.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Shows a file in visorHtml when the path exists, and navigates to an empty address otherwise.
    ''' Navigation errors are ignored.
    ''' </summary>
    Private Sub Navegar(ByVal fichero As String)
        Try

            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Validates the search textboxes in a fixed order and stops at the first failure. It focuses
    ''' that textbox and throws message 5201 with the field label, two blank lines and the control's
    ''' limiteText.
    ''' </summary>
    Private Sub fichaRevisada()

        Try
            ' Runs before the per-field checks so they test against the values limitesForm leaves
            ' in place.
            limitesForm()

            ' A zero value counts as not entered, so LimitesMira is skipped for it. Text that CDbl
            ' cannot parse throws here and ends up wrapped in objError.
            If CDbl(txtVk.Text) <> 0 Then
                If Not txtVk.LimitesMira(0, 0, False) Then
                    ' Focus is moved before throwing so the user lands on the offending field when
                    ' the message appears.
                    txtVk.Focus() : Throw New Exception(String.Format("{0} Vk {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtVk.limiteText))
                End If
            End If

            If CDbl(txtVZU.Text) <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus() : Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
                End If
            End If

            If CDbl(txtLWA.Text) <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus() : Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
                End If
            End If

            If CDbl(txtAPT.Text) <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus() : Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
                End If
            End If

            If CDbl(txtX.Text) <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus() : Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtX.limiteText))
                End If
            End If

            If CDbl(txtY.Text) <> 0 Then
                If Not txtY.LimitesMira(0, 0, False) Then
                    txtY.Focus() : Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtY.limiteText))
                End If
            End If

            If CDbl(txtVMAX.Text) <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus() : Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
                End If
            End If

            If CDbl(txtATK.Text) <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus() : Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtATK.limiteText))
                End If
            End If

            If CDbl(txtXKR.Text) <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus() : Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtXKR.limiteText))
                End If
            End If

            If CDbl(txtATH.Text) <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus() : Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtATH.limiteText))
                End If
            End If

            If CDbl(txtYH.Text) <> 0 Then
                If Not txtYH.LimitesMira(0, 0, False) Then
                    txtYH.Focus() : Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtYH.limiteText))
                End If
            End If

            If CDbl(txtI.Text) <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus() : Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtI.limiteText))
                End If
            End If

            If CDbl(txtTV.Text) <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus() : Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
                End If
            End If

            ' Requires at least one of these twelve fields to be non-zero; Vk is not part of this
            ' test. With non-short-circuit And, every CDbl is evaluated even after a non-zero
            ' value is found.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And
               CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And
               CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtATH.Text) = 0 And
               CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                ' Message 5210 is raised with focus on Vzu when nothing was entered.
                txtVZU.Focus() : Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If

            ' A second condition also raises 5210: isLockAny must report true for allTxt.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", controles.superFrm.textosTB))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

End Class
