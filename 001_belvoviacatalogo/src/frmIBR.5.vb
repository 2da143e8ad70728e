' Sets up and drives the models grid of the form: it builds the grid's columns from dtModels,
' shows the selected row's values in the result fields, loads a row through almacenIBR after the
' user confirms a double-click, points the HTML viewer at a file, and checks the input fields
' before use. Grid selection flows from CurrentCellChanged into CARGAFICHA, always through
' dtModels.DefaultView, so the row read is the one shown under the grid's current sort or filter.
' Errors are either rethrown as clsError using the shared objError, or shown with msgError. Option
' Compare Text makes string comparisons here case-insensitive, so a SelectedValue of "z" also
' matches "Z".
Option Compare Text

Imports System.windows.forms
Imports belvovia.datos.Excepcion
Imports belvovia.calculospanel
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Drawing
Imports Catalogo

Partial Public Class frmIBR
    Inherits controles.frmBaseA


#Region "Estilo DgModels"


    ''' <summary>
    ''' Rebuilds every column from scratch. TIPO, H, L, VZU, APT and LWA are always added. Each
    ''' optional column is added when its input box is flagged visibleGrid, or when its values
    ''' summed over all rows of dtModels are greater than zero. The columns are then fitted to the
    ''' panel width.
    ''' </summary>
    Public Sub Estilo(ByRef df As controles.miDGW)

        With df

            .Columns.Clear()
            .colorBelvovia = True
            .miStilo(False, True, misFiltros, False)

            Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, controles.alin.Right, "", True, True, Nothing, "", False)
            Dim colH As New controles.miCol(df, "H", "H", 30, True, controles.alin.Center, "", True, True, Nothing, "", False)
            Dim colL As New controles.miCol(df, "L", "L", 30, True, controles.alin.Center, "", True, True, Nothing, "", False)
            ' The flow column header reads "Vzu" when the air selection is "Z", and "Vab" for any
            ' other value.
            Dim colVzu As New controles.miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, controles.alin.Left, "[m³/h]", True, False, Nothing, "", False)
            Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.Left, "[Pa]", True, False, Nothing, "", False)
            Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.Left, "[dB(A)]", True, False, Nothing, "", False)
            ' Example: with X values 0 and 0 in two rows the sum is 0, so the x column appears
            ' only if txtX.visibleGrid is set. With X values 0 and 1.5 it always appears.
            If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
                Dim colX As New controles.miCol(df, "X", "x", 30, False, controles.alin.Left, "[m]", True, False, Nothing, "", False)
            End If
            If txtY.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
                Dim colY As New controles.miCol(df, "Y", "y", 30, False, controles.alin.Left, "[m]", True, False, Nothing, "", False)
            End If
            If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
                Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.Left, "[m/s]", True, False, Nothing, "", False)

            End If
            If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
                Dim colAtk As New controles.miCol(df, "ATOK", "ΔtK", 30, False, controles.alin.Left, "[k]", True, False, Nothing, "", False)
            End If
            If txtXKR.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("XKR")) > 0 Then
                Dim colXkr As New controles.miCol(df, "XKR", "Xkr", 30, False, controles.alin.Left, "[m]", True, False, Nothing, "", False)
            End If
            If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
                Dim colAth As New controles.miCol(df, "ATOH", "Δth", 30, False, controles.alin.Left, "[k]", True, False, Nothing, "", False)
            End If
            If txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
                Dim colYh As New controles.miCol(df, "YH", "Yh", 30, False, controles.alin.Left, "[m]", True, False, Nothing, "", False)
            End If
            If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
                Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.Left, "", True, False, Nothing, "", False)
            End If
            If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
                Dim colTv As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.Left, "", True, False, Nothing, "", False)
            End If

            ' Fits the columns to the width of Panel2 minus 12 pixels, after every optional column
            ' has been decided.
            df.reCol(spcGrande.Panel2.Width - 12)

        End With


    End Sub


    ''' <summary>
    ''' Any exception is swallowed, for example when there is no current row while the grid is being
    ''' cleared or refilled, so moving the selection never shows an error.
    ''' </summary>
    Private Sub Gd_move(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try

            ' The index of the grid row is mapped through DefaultView, not Rows. After a sort,
            ' grid row 0 can be a different DataRow than dtModels.Rows(0).
            If (dtModels.Rows.Count > 0) Then CARGAFICHA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row())

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Double-click loading is disabled entirely while superFrm.withBIMLinear is set.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick

        If Not controles.superFrm.withBIMLinear Then


            ' Header cells report an index of -1, so clicks on row or column headers are ignored.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then

                ' Asks for confirmation using message 5206 from textosTB. Only a Yes result passes
                ' the current row to almacenIBR.cargaUno.
                Dim avs As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)

                avs.ShowDialog()
                If avs.DialogResult = DialogResult.Yes Then

                    almacenIBR.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row())

                End If

                ' A form shown with ShowDialog is not disposed when it closes, so it is disposed
                ' here after DialogResult has been read.
                avs.Dispose()

            End If

        End If

    End Sub


#End Region

    ''' <summary>
    ''' Copies one model row into the read-only result fields. VZU, LWA and APT are always shown as
    ''' whole numbers. CInt rounds half to even, so 2.5 shows as "2" and 3.5 as "4". Every other
    ''' field is left blank when its value is 0.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            If CDbl(Lin.Item("X")) = 0 Then
                rX.Text = ""
            Else
                ' The "#0.0#" format keeps one or two decimals: 3 shows as "3.0", and 3.456 shows
                ' as "3.46".
                rX.Text = CDbl(Lin.Item("X")).ToString("#0.0#")
            End If
            If CDbl(Lin.Item("Y")) = 0 Then
                rY.Text = ""
            Else
                rY.Text = CDbl(Lin.Item("Y")).ToString("#0.0#")
            End If
            If Not CDbl(Lin.Item("VMAX")) = 0 Then
                ' Vmax and TV always show two decimals, for example 0.5 as "0.50". The other
                ' optional fields show one decimal.
                rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            Else
                rVmax.Text = ""
            End If
            If Not CDbl(Lin.Item("ATOK")) = 0 Then
                rAtk.Text = CDbl(Lin.Item("ATOK")).ToString("#0.0")
            Else
                rAtk.Text = ""
            End If
            If Not CDbl(Lin.Item("XKR")) = 0 Then
                rXkr.Text = CDbl(Lin.Item("XKR")).ToString("#0.0")
            Else
                rXkr.Text = ""
            End If
            If Not CDbl(Lin.Item("ATOH")) = 0 Then
                rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            Else
                rATH.Text = ""
            End If
            If Not CDbl(Lin.Item("YH")) = 0 Then
                rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
            Else
                rYH.Text = ""
            End If
            If Not CDbl(Lin.Item("I")) = 0 Then
                rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            Else
                rI.Text = ""
            End If
            If Not CDbl(Lin.Item("TV")) = 0 Then
                rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")
            Else
                rTv.Text = ""
            End If

        Catch ex As clsError
            ' An error that is already a clsError passes through unchanged. Any other exception is
            ' attached to the shared objError, and that object is thrown, so callers only ever
            ' catch clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

  
    ''' <summary>
    ''' When the file does not exist, the viewer is navigated to an empty string instead. Errors are
    ''' shown to the user here and not rethrown.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)


        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))

        Catch ex As clsError
            msgError(ex)

        Catch ex As Exception
            ' MsgAnexo is set only on this path. A clsError coming from Navigate is shown as it
            ' is.
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

  
    End Sub

    ''' <summary>
    ''' Validates the input boxes in a fixed order and stops at the first failure. limitesForm runs
    ''' first, before any LimitesMira check. A value of 0 counts as not entered and skips the limit
    ''' check. A failing box gets focus, and the message joins error 5201, the field label, two line
    ''' breaks and that box's limiteText.
    ''' </summary>
    Private Sub fichaRevisada()

        Try
            limitesForm()

            ' The comparison of Text with 0 is numeric: VB converts the text to a number, so "0"
            ' and "0.0" both count as empty.
            If Not txtVk.Text = 0 AndAlso Not txtVk.LimitesMira(0, 0, False) Then
                txtVk.Focus()
                Throw New Exception(String.Format("{0} Vk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVk.limiteText))
            End If
            If Not txtVZU.Text = 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
            End If
            If Not txtLWA.Text = 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
            End If
            If Not txtAPT.Text = 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
            End If

            If Not txtX.Text = 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
            End If
            If Not txtY.Text = 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then
                txtY.Focus()
                Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtY.limiteText))
            End If
            If Not txtVMAX.Text = 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
            End If
            If Not txtATK.Text = 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
            End If

            If Not txtXKR.Text = 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
            End If
            If Not txtATH.Text = 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
            End If

            If Not txtYH.Text = 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
            End If
            If Not txtI.Text = 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
            End If
            If Not txtTV.Text = 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
            End If


            ' Rejects the form with error 5210 when all twelve result fields are 0, and moves
            ' focus to Vzu. Vk is not part of this test, so a Vk value alone does not satisfy it.
            ' Because And does not short-circuit, every box is converted.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And
                txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' A second condition uses the same 5210 message: isLockAny over allTxt must return
            ' True.
            If Not isLockAny(allTxt) Then

                Throw New Exception(SacaError("5210", textosTB))

            End If


        Catch ex As clsError
            ' As in CARGAFICHA, anything that is not a clsError reaches the caller wrapped in
            ' objError. This includes the validation messages thrown above.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

End Class
