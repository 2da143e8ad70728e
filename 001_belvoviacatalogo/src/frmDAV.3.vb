' Shows catalogue models from dtModels in a grid, copies the selected row into the result fields
' and checks the search inputs against bounds taken from iModel. Estilo rebuilds the grid columns.
' Each optional column appears only when its input box has visibleGrid set or its column in
' dtModels sums above zero. Changing the current cell runs Gd_move and then CARGAFICHA, and a
' confirmed double click hands the row to almacenDAV.cargaUno. fichaRevisada must call limitesForm
' before any LimitesMira check. Failures are wrapped in the shared objError and rethrown, except
' in Navegar, which shows them with msgError.
Option Compare Text

Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports System.IO

Partial Public Class frmDAV
    Inherits belvovia.controles.frmBaseA

    Public Sub Estilo(ByRef df As controles.miDGW)
        ' Clearing first makes each call rebuild the column set from scratch, so calling Estilo
        ' again after dtModels or cmbAire changes does not stack old columns.
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros)

        ' The column objects are never used after construction; passing df to the constructor is
        ' what ties each column to the grid, and construction order gives display order.
        Dim colTipo As New controles.miCol(df, "TIPO", "Mod.", 30, True, controles.alin.centro, "", True, True)
        Dim colNw As New controles.miCol(df, "NW", "NW", 20, True, controles.alin.centro, "", True, True)
        ' Under Option Compare Text the comparison ignores case, so "z" also gives the "Vzu"
        ' header; any other selected value gives "Vab".
        Dim colVzu As New controles.miCol(df, "VZU", IIf(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, controles.alin.derecha, "[m³/h]", True)
        Dim colApt As New controles.miCol(df, "APT", "Δpt", 30, False, controles.alin.derecha, "[Pa]")
        Dim colLwa As New controles.miCol(df, "LWA", "Lwa", 30, False, controles.alin.derecha, "[dB(A)]")

        ' Field(Of Double) throws if a cell holds DBNull, so every row needs a numeric X here.
        ' Example: X values 0, 0 and 1.5 sum to 1.5, so the column is added even when
        ' txtX.visibleGrid is False.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim colX As New controles.miCol(df, "X", "x+y", 30, False, controles.alin.derecha, "[m]")
        End If

        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            Dim colVmax As New controles.miCol(df, "VMAX", "Vmax", 30, False, controles.alin.derecha, "[m/s]")
        End If

        If txtATK.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim colAtk As New controles.miCol(df, "ATOK", "ΔtK", 30, False, controles.alin.derecha, "[k]")
        End If

        If txtATH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
            Dim colAth As New controles.miCol(df, "ATOH", "ΔtH", 30, False, controles.alin.derecha, "[k]")
        End If

        If txtYH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
            Dim colYh As New controles.miCol(df, "YH", "Yh", 30, False, controles.alin.derecha, "[m]")
        End If

        If txtEH.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("EH")) > 0 Then
            Dim colEh As New controles.miCol(df, "EH", "EH", 30, False, controles.alin.derecha, "[m]")
        End If

        If txtXa.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("Xa")) > 0 Then
            Dim colXa As New controles.miCol(df, "Xa", "Xa", 30, False, controles.alin.derecha, "[m]")
        End If

        If txtI.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim colI As New controles.miCol(df, "I", "I", 30, False, controles.alin.derecha, "")
        End If

        If txtTV.visibleGrid OrElse dtModels.AsEnumerable.Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim colTv As New controles.miCol(df, "TV", "TV", 30, False, controles.alin.derecha, "")
        End If

        ' Runs after every column exists, so the width of spcGrande.Panel2 is shared over the
        ' final column set.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged

        Try
            ' An empty table has no row to show, so the result fields keep their previous text.
            If dtModels.Rows.Count <= 0 Then Exit Sub
            ' The grid index counts rows of the default view, which can be sorted or filtered, so
            ' the row is fetched through DefaultView and not through dtModels.Rows.
            Dim L As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row

            ' Any failure, including CurrentRow being Nothing while the grid has no current cell,
            ' lands in the empty Catch, so this event handler never raises an error.
            CARGAFICHA(L)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Loading a model by double click is offered only when withBIMLinear is False.
        If Not controles.superFrm.withBIMLinear Then
            ' Header cells report index -1, so clicks on row or column headers are ignored.
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim avis As New controles.frmAvisoNw(SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
                avis.ShowDialog()
                If avis.DialogResult = DialogResult.Yes Then
                    ' Uses the current row, not e.RowIndex, mapped through DefaultView in the same
                    ' way as Gd_move.
                    almacenDAV.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                End If
                ' The dialog result is read before Dispose, so disposing here loses nothing.
                avis.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fills the result fields from one dtModels row. VZU, LWA and APT are always shown as whole
    ''' numbers; CInt rounds halves to even, so 2.5 shows "2" and 3.5 shows "4". Every other field
    ''' shows blank for zero, otherwise one decimal (X 2.34 shows "2.3") or two for VMAX and TV.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try

            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If

            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If

            If CDbl(Lin("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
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

            If CDbl(Lin("EH")) = 0 Then
                rEH.Text = ""
            Else
                rEH.Text = CDbl(Lin("EH")).ToString("#0.0")
            End If

            If CDbl(Lin("Xa")) = 0 Then
                rXa.Text = ""
            Else
                rXa.Text = CDbl(Lin("Xa")).ToString("#0.0")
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

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub Navegar(ByVal fichero As String)
        Try
            ' A path that does not exist is replaced by an empty string, so the viewer is still
            ' told to navigate and no file-not-found exception is raised.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            ' Errors here are shown to the user rather than rethrown, tagged with "Configurador".
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub fichaRevisada()

        Try
            ' Bounds must come from the current iModel before any LimitesMira call; without this
            ' the boxes would be checked against limits left from an earlier model.
            limitesForm()

            ' Zero means the field is unused and skips its range check. Empty or non-numeric text
            ' makes CDbl throw, and that exception is wrapped in objError below.
            If CDbl(txtVZU.Text) <> 0 Then
                If Not txtVZU.LimitesMira() Then
                    txtVZU.Focus()
                    ' Focus moves first so the user lands on the offending box. The message is
                    ' text 5201, the field label, a blank line and the allowed range from
                    ' limiteText.
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If

            If CDbl(txtLWA.Text) <> 0 Then
                If Not txtLWA.LimitesMira() Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If

            If CDbl(txtAPT.Text) <> 0 Then
                If Not txtAPT.LimitesMira() Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If

            If CDbl(txtX.Text) <> 0 Then
                If Not txtX.LimitesMira() Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If

            If CDbl(txtVMAX.Text) <> 0 Then
                If Not txtVMAX.LimitesMira() Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If

            If CDbl(txtATK.Text) <> 0 Then
                If Not txtATK.LimitesMira() Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If

            If CDbl(txtATH.Text) <> 0 Then
                If Not txtATH.LimitesMira() Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
                End If
            End If

            If CDbl(txtYH.Text) <> 0 Then
                If Not txtYH.LimitesMira() Then
                    txtYH.Focus()
                    Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
                End If
            End If

            If CDbl(txtEH.Text) <> 0 Then
                If Not txtEH.LimitesMira() Then
                    txtEH.Focus()
                    Throw New Exception(String.Format("{0} EH {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtEH.limiteText))
                End If
            End If

            If CDbl(txtXa.Text) <> 0 Then
                If Not txtXa.LimitesMira() Then
                    txtXa.Focus()
                    Throw New Exception(String.Format("{0} Xa {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtXa.limiteText))
                End If
            End If

            If CDbl(txtI.Text) <> 0 Then
                If Not txtI.LimitesMira() Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If

            If CDbl(txtTV.Text) <> 0 Then
                If Not txtTV.LimitesMira() Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            ' Uses And, not AndAlso, so all twelve boxes are converted even after one is non-zero.
            ' Only when every box is zero is error 5210 raised, with focus on txtVZU.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 _
                And CDbl(txtX.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 _
                    And CDbl(txtATH.Text) = 0 And CDbl(txtYH.Text) = 0 And CDbl(txtEH.Text) = 0 And CDbl(txtXa.Text) = 0 _
                    And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If
            ' A False result from isLockAny over allTxt raises the same 5210 message as an
            ' all-zero form.
            If Not isLockAny(allTxt) Then
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If
        Catch ex As clsError
            ' clsError, including the one from limitesForm, is rethrown as is; plain exceptions,
            ' including the range messages above, are wrapped in objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm()
        Try

            ' In each limit pair of iModel, index 0 is taken as the minimum and index 1 as the
            ' maximum, and all twelve boxes are set the same way.
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)

            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)

            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)

            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)

            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)

            txtEH.limiteMinimo = iModel.EHLim(0)
            txtEH.limiteMaximo = iModel.EHLim(1)

            txtXa.limiteMinimo = iModel.XaLim(0)
            txtXa.limiteMaximo = iModel.XaLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)


        Catch ex As clsError
            ' Same handling as the other methods: clsError is rethrown unchanged, and any other
            ' exception, such as a missing limit array, is wrapped in objError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

End Class
