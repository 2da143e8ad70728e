' Handles the results side of the model form. actDatos drops NW 250 rows in BIM mode, sorts by
' misFiltros, has Estilo rebuild the grid columns, then binds the table. Moving the grid's current
' cell fills the data sheet labels through CARGAFICHA. Double-clicking a row loads it into
' almacenWDA after a confirmation. shootWDA exports a row to BIM, and curvaWDA copies the curve
' dialog's choices back into the inputs before recalculating. Option Compare Text makes the =
' string tests below case-insensitive, so an AIRE value of "z" also counts as intake.
Option Compare Text

Imports System.IO
Imports System.Drawing.Printing
Imports BELVOVIA.controles
Imports BELVOVIA.datos
Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.Calculators.BraleTec.DTOs.CalculationsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataArraysDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.LimitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.ParametersDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.UnitsDTOs
Imports BELVOVIA.Calculators.BraleTec.DTOs.VariablesGeoDTOs
Imports BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores

Partial Public Class frmWDA
    Inherits belvovia.controles.frmBaseA

#Region "Funciones de Cálculos"
    Private Sub shootWDA(l As DataRow)
        Try
            ' When codeRefresh returns False the export stops with no message.
            If codeRefresh(l, _nwCode) = False Then Exit Sub

#Region "Geometrics"

            Dim laz As New WDADataPointDTO With {
               .Type = l.Item("CODIGO"),
               .NW = l.Item("NW"),
               .AirThrow = If(l.Item("AIRE") = "Z", "intake", "outtake"),
               .OpenDamper = l.Item("COMPUERTA"),
               .Disc = l.Item("DS"),
               .Reduction = l.Item("RS"),
               .AirFlow = l.Item("VZU"),
               .PressureLoss = l.Item("APT"),
               .SoundLevel = l.Item("LWA")
            }


#End Region
            Dim bim As New WDABimService With {
                .withBIMTrimble = withBIMTrimble,
                .idioma = idioma,
                .dPoint = laz
            }

            ' Or is not short-circuiting, so both checks always run; missing either the geometry
            ' lines or the limits aborts with a message.
            If Not bim.HasGEOLines() Or Not bim.HasLimits() Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If

            Try
                ' The same export path is passed to both the test save and the output call.
                Dim ruta = bim.CreateExport(bim.dPoint.Type)
                ServicioGlobal.saveBIMtest(bim.dPoint.Type, ruta, rutaTemp)
                ServicioGlobal.OutBIM(ruta, withBIMLinear)
            Catch ex As Exception
                ' String.Contains is ordinal and case-sensitive, so Option Compare Text does not
                ' apply here. Any message without "BIM" is reported as a communication problem.
                ' Errors caught here never reach the outer handlers.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try

        Catch ex As clsError
            ' clsError is shown as is; any other exception is wrapped in the shared objError
            ' tagged "Configurador".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
        End Try
    End Sub

    Private Sub curvaWDA(l As DataRow)
        Try
            ' The range is inclusive: NW 63 and 250 open the dialog, while 280 throws the message
            ' below and is shown through msgError. A non-numeric NW fails in CInt and goes to the
            ' general handler.
            If CInt(l.Item("NW")) >= 63 And CInt(l.Item("NW")) <= 250 Then
                Using fsx As New frmWDACurva(l)
                fsx.ShowDialog()

                If fsx.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' iniValues runs first, so the dialog values copied below are the last writes
                    ' before Calcula.
                    iniValues()

                    miNW = (fsx.txtNW.Text)

                    ' The first checked box among DS0, DS1 and DS2 wins; with none checked the
                    ' combo keeps whatever iniValues left.
                    If fsx.chkDS0.Checked = True Then
                        cmbDeflector.SelectedValue = "0"
                    ElseIf fsx.chkDS1.Checked = True Then
                        cmbDeflector.SelectedValue = "1"
                    ElseIf fsx.chkDS2.Checked = True Then
                        cmbDeflector.SelectedValue = "2"
                    End If

                    txtVZU.Text = fsx.txtVzu.Text
                    txtX.Text = fsx.laX
                    txtY.Text = fsx.laY

                    ' The cold and heat checks are independent. If both are ticked, the heat
                    ' branch runs second, leaving "C" and the txtAth value.
                    If fsx.chkFrio.Checked = True Then
                        cmbTemperatura.SelectedValue = "F"
                        txtATK.Text = fsx.txtAtk.Text
                    End If

                    If fsx.chkCalor.Checked = True Then
                        cmbTemperatura.SelectedValue = "C"
                        txtATK.Text = fsx.txtAth.Text
                    End If

                    ' Calcula runs only on a Yes result; any other result leaves the inputs
                    ' unchanged.
                    Calcula()
                End If

                End Using
            Else
                Throw New Exception("NW >= 63 ::  <= 250")
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
        End Try
    End Sub
#End Region


    '
    ' REFRESCAR LA TABLA CON DATOS MODELOS ENCONTRADOS
    '
    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            ' Con BIM se quitan los modelos NW 250
            If withBIM And Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                ' Clone copies only the schema; ImportRow then copies each kept row. For NW values
                ' 200, 250 and 315, only 200 and 315 remain.
                Dim _temp As DataTable = tabla.Clone
                For Each a As DataRow In tabla.Rows
                    If a.Item("NW") <> 250 Then
                        _temp.ImportRow(a)
                    End If
                Next
                tabla = _temp
            End If
            '     sortear por los filtros
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                ' The filter names become one sort expression, for example {"NW","APT"} gives
                ' "NW,APT", applied to the view the grid binds to.
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If

            ' Columns are rebuilt before binding. Any error is shown only as a plain message box.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        DirectCast(df, miDGW).miStilo(False, True, misFiltros, False)


        Dim c As New miCol(df, "TIPO", "Mod.", 30, True, alin.centro, "", True, True, Nothing, "", False)
        Dim c1 As New miCol(df, "NW", "NW", 30, True, alin.derecha, "Nenngröße", True, True, Nothing, "", False)
        ' The DS column is left out when the NW combo value is "400".
        If Not cmbNW.SelectedValue.Equals("400") Then
            Dim c6 As New miCol(df, "DS", "DS", 20, True, alin.derecha, "", True, True, Nothing, "", False)
        End If
        Dim c1x As New miCol(df, "VZU", "Vzu", 30, False, alin.izquierda, "[m³/h]", True, False, Nothing, "", False)
        Dim c2x As New miCol(df, "APT", "Δpt", 30, False, alin.izquierda, "[Pa]", True, False, Nothing, "", False)
        Dim c2w As New miCol(df, "LWA", "Lwa", 30, False, alin.izquierda, "[dB(A)]", True, False, Nothing, "", False)

        ' Each optional column appears when its input is flagged visibleGrid or its values sum to
        ' a positive total over dtModels. For X values 0, 0 and 1.5 the sum is 1.5, so x is shown;
        ' all zeros hide it unless flagged.
        If txtX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("X")) > 0 Then
            Dim c3 As New miCol(df, "X", "x", 30, False, alin.izquierda, "[m]", True, False, Nothing, "", False)
        End If

        If txtY.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("Y")) > 0 Then
            Dim c3x1 As New miCol(df, "Y", "y", 30, False, alin.izquierda, "[m]", True, False, Nothing, "", False)
        End If

        If txtVMAX.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("VMAX")) > 0 Then
            ' The header reads "Vmittel" only for cold ("F") with the vertical option checked;
            ' otherwise it reads "Vmax".
            Dim c4 As New miCol(df, "VMAX", If(cmbTemperatura.SelectedValue.Equals("F") AndAlso chkVertical.Checked, "Vmittel", "Vmax"), 30, False, alin.izquierda, "[m/s]", True, False, Nothing, "", False)
        End If

        If txtATK.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOK")) > 0 Then
            Dim c5 As New miCol(df, "ATOK", "ΔtK", 30, False, alin.izquierda, "[k]", True, False, Nothing, "", False)
        End If

        If txtATH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("ATOH")) > 0 Then
            Dim c5z As New miCol(df, "ATOH", "Δth", 30, False, alin.izquierda, "[k]", True, False, Nothing, "", False)
        End If

        If txtYH.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("YH")) > 0 Then
            Dim c3x2 As New miCol(df, "YH", "Yh", 30, False, alin.izquierda, "[m]", True, False, Nothing, "", False)
        End If

        If txtI.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("I")) > 0 Then
            Dim c6e As New miCol(df, "I", "I", 30, False, alin.izquierda, "", True, False, Nothing, "", False)
        End If

        If txtTV.visibleGrid OrElse dtModels.AsEnumerable().Sum(Function(x) x.Field(Of Double)("TV")) > 0 Then
            Dim c6t As New miCol(df, "TV", "TV", 30, False, alin.izquierda, "", True, False, Nothing, "", False)
        End If

        ' Column widths are set once, after every column exists, against the right panel's width.
        df.reCol(spcGrande.Panel2.Width)
    End Sub
    '
    '   evento de selección de la tabla
    '   nos carga el objeto ficha
    '
    Private Sub Gd_move(sender As Object, e As EventArgs) Handles dgModels.CurrentCellChanged
        Try
            ' An empty table skips the sheet update. Any exception here, including one rethrown by
            ' CARGAFICHA, is swallowed, so the sheet just keeps its old values.
            If dtModels.Rows.Count > 0 Then

                ' The row is read from the grid's bound item, so it follows the view the grid
                ' actually shows, not the order of dtModels.Rows.
                Dim fila As DataRow = DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row
                CARGAFICHA(fila)

            End If

        Catch ex As Exception

        End Try
    End Sub

    '
    '               Coger el modelo y soltar en la ficha de datos
    '
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' Double-clicks are ignored when withBIMLinear is True, and also on header cells, where
        ' the index is -1.
        If withBIMLinear = False Then
            If e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
                Dim pr As New frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)
                pr.ShowDialog()
                If pr.DialogResult = Windows.Forms.DialogResult.Yes Then
                    ' The current row is taken from its bound view item. The notice form is
                    ' disposed whatever the answer.
                    almacenWDA.cargaUno(DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row)
                End If
                pr.Dispose()
            End If
        End If

    End Sub
    '
    '   Ficha modelo
    '
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            ' CInt rounds halves to even, so 12.5 shows "12" and 13.5 shows "14".
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")

            ' A zero value shows as blank. Nonzero values use one decimal (2.345 gives "2.3"),
            ' except VMAX and TV, which use two.
            rX.Text = If(CDbl(Lin.Item("X")) = 0, "", CDbl(Lin.Item("X")).ToString("#0.0"))
            rY.Text = If(CDbl(Lin.Item("Y")) = 0, "", CDbl(Lin.Item("Y")).ToString("#0.0"))

            rVmax.Text = If(CDbl(Lin.Item("VMAX")) = 0, "", CDbl(Lin.Item("VMAX")).ToString("#0.00"))

            rAtk.Text = If(CDbl(Lin.Item("ATOK")) = 0, "", CDbl(Lin.Item("ATOK")).ToString("#0.0"))
            rATH.Text = If(CDbl(Lin.Item("ATOH")) = 0, "", CDbl(Lin.Item("ATOH")).ToString("#0.0"))
            rYH.Text = If(CDbl(Lin.Item("YH")) = 0, "", CDbl(Lin.Item("YH")).ToString("#0.0"))

            rI.Text = If(CDbl(Lin.Item("I")) = 0, "", CDbl(Lin.Item("I")).ToString("#0.0"))
            rTv.Text = If(CDbl(Lin.Item("TV")) = 0, "", CDbl(Lin.Item("TV")).ToString("#0.00"))


        Catch ex As clsError
            ' Errors go back to the caller rather than being shown here.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        Finally
        End Try
    End Sub

    Private Sub Navegar(fichero As String)
        Try
            ' A missing file navigates to an empty string instead of the requested path.
            visorHtml.Navigate(If(File.Exists(fichero), fichero, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        Finally
        End Try
    End Sub

End Class
