' Fills and styles the DQJ result grid, shows the selected row in the result labels, checks the
' input boxes against the calculator's limits, filters the grid, opens the store, reloads a
' project line and exports a row to BIM. Data moves from a table bound in actDatos, through the
' grid's current row in Gd_move, into CARGAFICHA. Input goes from the boxes through
' txt_TextChanged and lockCajas, which disable boxes that other boxes already determine, to
' fichaRevisada, which needs limitesForm and a filled allTxt. The state these methods share is
' dtModels and its DefaultView filter, misFiltros, allTxt, cuadros, iModel and the product code in
' miNwCode and _nwCode.
Option Compare Text

Imports belvovia.controles
Imports belvovia.datos

''' <summary>
''' The DQJ form's grid, data labels, limits, store, filter, reopening, box locking and BIM export,
''' as the DQJF form has them.
''' </summary>
Partial Public Class frmDQJ
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Builds a DQJ data point from a result row and hands it to the BIM service for export.
    ''' Nothing is exported unless the code dialog is accepted and the service reports both geometry
    ''' lines and limits.
    ''' </summary>
    Private Sub shootDQJ(l As DataRow)
        Try
            ' codeRefresh shows frmDQJcode for the row and returns False when the dialog is left
            ' without estado set, so the export ends without a message.
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.DQJDataPointDTO()
            myDif.Type = l("CODIGO")
            ' For now the export/shooot through web service will be optimal.
            myDif.NW = l("NW")
            ' Only AIRE "Z" is sent as "intake"; any other air value is sent as "outtake".
            myDif.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            myDif.OpenDamper = l("DS")
            myDif.AirJet = l("LAMAS")

            myDif.CeilingInfluence = l("TECHO")
            ' Heat is true only for the jet pattern "V", whatever the air direction.
            myDif.Heat = If(l("LAMAS") = "V", True, False)
            myDif.AirFlow = l("VZU")
            myDif.PressureLoss = l("APT")
            myDif.SoundLevel = l("LWA")
            myDif.Accesory = l("SK_CODIGO")
            ' Call de service
            Dim DQJService As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.DQJBimService
            ' The service takes the BIM mode and language from the shared superFrm before it is
            ' given the data point.
            DQJService.withBIMTrimble = superFrm.withBIMTrimble
            DQJService.idioma = superFrm.idioma
            DQJService.dPoint = myDif
            With DQJService
                If Not .HasGEOLines Or Not .HasLimits() Then
                    MsgBox("Not available BIM data for this product")
                    Exit Sub
                End If
                Try
                    ' The path from CreateExport goes first to saveBIMtest, with the type and
                    ' rutaTemp, and then to OutBIM, with the linear BIM setting.
                    Dim rPath As String = .CreateExport(.dPoint.Type)
                    saveBIMtest(.dPoint.Type, rPath, rutaTemp)
                    OutBIM(rPath, superFrm.withBIMLinear)
                Catch ex As Exception
                    ' The error is sorted only by its text: a message containing "BIM" is reported
                    ' as a data problem, and every other one as a communication problem.
                    If ex.Message.Contains("BIM") Then
                        MsgBox("Data BIM problems for this product")
                    Else
                        MsgBox("Net PIPE Communication problems")
                    End If

                End Try
            End With

        Catch ex As datos.Excepcion.clsError
            ' A clsError already carries its own text and is shown as it is; any other exception
            ' is wrapped in objError, tagged "Configurador".
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts by the filter columns before binding, so the grid opens in that order. For example,
    ''' misFiltros {"TIPO","NW"} gives the sort "TIPO,NW". A table that is Nothing or empty is bound
    ''' without a sort.
    ''' </summary>
    Protected Sub actDatos(dgw As controles.miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            ' Estilo clears and rebuilds the columns before DataSource is set, so the grid shows
            ' only the columns defined there.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the grid's columns. TIPO, NW, VZU, APT and LWA are always created; each later
    ''' column appears only when the input box of the same quantity has visibleGrid set.
    ''' </summary>
    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        Dim colTipo As New miCol(df, "TIPO", "Mod.", 30, True, alin.left, "", True, True, Nothing, "", False)
        Dim colNw As New miCol(df, "NW", "NW/LBR", 30, True, alin.right, "Nenngröße/Lochbild reduziert", True, True, Nothing, "", False)
        ' The flow header follows the air combo at the moment of styling: "Vzu" when it holds "Z",
        ' and "Vab" for any other value.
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


        ' Column widths are fitted to the width of the panel that holds the grid.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    ''' <summary>
    ''' The current row index refers to the sorted and filtered DefaultView, so the row is looked up
    ''' through the view. Any failure, such as a missing current row, is ignored, and the labels
    ''' keep their last values.
    ''' </summary>
    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Return
            Dim Lin As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            Me.CARGAFICHA(Lin)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Header cells have index -1 and are ignored. Outside linear BIM mode a double-click asks for
    ''' confirmation, and Yes passes the row under the cursor to almacenDQJ.cargaUno.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If Not belvovia.controles.superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim bim As New frmAvisoNw(MyBase.SacaError("5206", controles.superFrm.textosTB), "", 1, 1, Nothing)
            bim.ShowDialog()
            If bim.DialogResult = DialogResult.Yes Then
                Me.almacenDQJ.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            bim.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Fills the result labels from a row. Flow, sound and pressure are shown as whole numbers;
    ''' CInt rounds halves to even, so 152.5 shows "152". Every other value is blank when it is
    ''' exactly zero, and otherwise formatted, for example X 3.14 as "3.1" and VMAX 0.256 as "0.26".
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            ' A zero in the row means the value was not worked out for this model, so the label is
            ' left empty rather than showing "0.0".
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
            ' A clsError passes up unchanged; other exceptions are wrapped in the form's shared
            ' objError and rethrown, so the caller decides how they are shown.
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError

        End Try

    End Sub

    ''' <summary>
    ''' A file that does not exist makes the viewer navigate to an empty address instead of raising
    ''' an error.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch exA As Excepcion.clsError
            MyBase.msgError(exA)
        Catch ex As Exception
            MyBase.objError.MsgAnexo = "Configurador"
            MyBase.objError.Excepcion = ex
            MyBase.msgError(MyBase.objError)
        End Try
    End Sub

    ''' <summary>
    ''' Refreshes the limits from the calculator, then checks only the boxes whose value is not
    ''' zero, because zero means "not given". The first box out of range gets the focus, and its
    ''' error names it and shows its limit text. The check then fails with 5210 when every box is
    ''' zero, or when no box is locked.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' With late binding the text is converted to a number for the comparison, so "0" and
            ' "0.00" both count as not given. Text that cannot be converted throws, and the
            ' exception is wrapped into objError below.
            If txtVZU.Text <> 0 Then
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
            ' A box is locked only when lockCajas has found one quantity fully set by the others,
            ' so this ensures enough inputs have been typed to define a selection.
            If Not isLockAny(allTxt) Then Throw New Exception(MyBase.SacaError("5210", belvovia.controles.superFrm.textosTB))
        Catch exA As Excepcion.clsError
            Throw exA
        Catch ex As Exception
            MyBase.objError.Excepcion = ex
            Throw MyBase.objError
        End Try
    End Sub

    ''' <summary>
    ''' Takes each box's range from the calculator's two-element limit arrays, with index 0 as the
    ''' minimum and index 1 as the maximum. iModel must already be set; this also sets txtATK and
    ''' txtXKR, which fichaRevisada does not check.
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

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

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
        ' Outside a project, only one store window per product is kept open. An existing DQJ
        ' window is brought forward instead of opening a second one.
        If (Proyecto = 0) Then
            For Each k As System.Windows.Forms.Form In Me.MdiParent.MdiChildren
                If TypeOf k Is frmAlmDif AndAlso (CType(k, frmAlmDif).miProducto = "DQJ") Then
                    Dim alm As frmAlmDif = CType(k, frmAlmDif)
                    alm.Show()
                    alm.Focus()
                    alm.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next
            Dim dt As DataTable = Me.almacenDQJ.getAlmacen()

            Dim frmDIFU As New frmAlmDif(dt, "DQJ", tipoForm.Normal)
            ' ParentForm is the MDI container whose children were searched above, so the new store
            ' window joins the same container.
            frmDIFU.MdiParent = Me.ParentForm
            frmDIFU.Show()
            frmDIFU.Focus()
        Else
            ' Inside a project the store opens as a modal window of the project type and is
            ' disposed after it closes, so the caller waits for the user's choice.
            Dim dt As DataTable = Me.almacenDQJ.getAlmacen()

            Dim frmDIFU2 As New frmAlmDif(dt, "DQJ", tipoForm.Proyecto)
            frmDIFU2.ShowDialog()
            frmDIFU2.Focus()
            frmDIFU2.Dispose()
        End If

    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its text. Otherwise the condition is appended with
    ''' " AND ": filter "TIPO='A'" plus "NW=315" gives "TIPO='A' AND NW=315". The count label is
    ''' refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", MyBase.SacaError("5203", belvovia.controles.superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            MyBase.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Adds a filter on the current cell's value, but only for columns listed in misFiltros and
    ''' only once per column.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            Dim i As New ColumnaFiltro
            If dtModels.DefaultView.Count < 1 Then Return
            Dim Valor As String = ""
            Dim ValorText As String = ""
            Dim df As DataGridViewCell = dgModels.CurrentCell
            i.nombre = df.DataGridView.Columns(df.ColumnIndex).Name
            Dim arrText As String = df.DataGridView.Columns(df.ColumnIndex).HeaderText
            If Array.Exists(misFiltros, AddressOf i.esColumna) Then
                ' The leading space keeps the test to whole column names: " NW=" matches "TIPO='A'
                ' AND NW=315" but not a column ending in NW.
                If Not (" " & dtModels.DefaultView.RowFilter).Contains(" " & i.nombre & "=") Then
                    ' Text values are quoted, with inner quotes doubled. Numbers are written in
                    ' the invariant culture, so 2.5 becomes "2.5", which RowFilter needs, while
                    ' the shown text uses the cell's own formatting.
                    If df.ValueType.Name = "String" Then Valor = String.Format("{0}='{1}'", i.nombre, Convert.ToString(df.Value).Replace("'", "''")) Else Valor = String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", i.nombre, df.Value)
                    ValorText = String.Format("{0}={1} ", arrText, df.Value)
                End If
            End If
            If Valor <> "" Then FILTRO(Valor, ValorText)
        Catch ex As Exception
            MyBase.msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the form was opened from frmProyecto. It restores the combos from the saved
    ''' x-columns, fills the boxes, keeps the saved code, or rebuilds it from the combos when the
    ''' row has no CODIGO column, and recalculates.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        ' Any failure, such as an empty column making CInt throw, stops filling the
        ' remaining fields and is shown to the user.
        Try
            If llamado.Name = "frmProyecto" Then
                miNW = l("NW").ToString
                _SK = l("SK_CODIGO").ToString
                _SKTexto = l("SK_TEXTO").ToString
                cmbTipo.SelectedValue = l("xTipo")
                cmbEjecucion.SelectedValue = l("xEjecucion")
                cmbLamasDis.SelectedValue = l("xLamasPosicion")
                cmbAire.SelectedValue = l("AIRE")
                cmbCompuerta.SelectedValue = l("COMPUERTA")
                cmbVena.SelectedValue = l("xVenaAire")
                cmbTecho.SelectedValue = l("TECHO")
                ' Each text assignment raises txt_TextChanged, which unlocks and relocks the
                ' boxes. A box filled later is therefore skipped if the boxes already filled have
                ' locked it, and the calculation fills it instead.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                If l.Table.Columns.Contains("CODIGO") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                ' shootDQJ passes _nwCode on to codeRefresh when this line is exported.
                _nwCode = False
                BringToFront()
                Calcula()
            End If
        Catch ex As Exception : msgError(ex.Message) : End Try
    End Sub

    ''' <summary>
    ''' Only numeric or empty text triggers a new check, so partial input such as "-" leaves the
    ''' locks unchanged. Everything is unlocked first, so clearing a box frees the boxes it had
    ''' determined.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Each cuadro names a box and a comma-separated list of boxes that determine it. The box is
    ''' disabled when it is enabled and zero, and each listed box is non-zero or already disabled.
    ''' For example, a cuadro with FUNCION "A,B" locks its box once txtA and txtB hold values.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each cl As ZenlaTo.DifusoresComun.objCuadroFn In cuadros
                Dim funcion As List(Of String) = New List(Of String)(cl.FUNCION.Split(",")) 'funciones de este cuadro
                Dim cuadro As mCaja = FormCtrlByName("txt" & cl.CUADRO)                'extrae el campo cuadro
                If cuadro.valorNumerico = 0 And cuadro.Enabled Then
                    Dim cmp2 As Boolean = True                                           'uso para hacer AND en la validacion
                    For Each cmptexto As String In funcion                      'para cada fucion del cuadro         
                        Dim cmp1 As mCaja = FormCtrlByName("txt" & cmptexto)           'extrae el campo para esta funcion del cuadro actual
                        cmp2 = cmp2 And (cmp1.valorNumerico <> 0 Or Not cmp1.Enabled)  'realiza la operacion AND para ver si cumple o no
                    Next

                    If cmp2 Then 'Si se cumplen todas las condiciones se bloquea la cuadro
                        cuadro.Enabled = False
                        ' After a box is locked the scan restarts, so the newly disabled box
                        ' counts as given for the other cuadros. Each round disables one more box,
                        ' which bounds the recursion by the number of boxes.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception : MsgBox(ex.Message) : End Try

    End Sub

    ''' <summary>
    ''' Collects only the direct children of pnCalculo that are mCaja with a "txt" name. unlockAll,
    ''' isLockAny and fichaRevisada work on this list, so it must be filled before they run.
    ''' </summary>
    Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja AndAlso ctr.Name.StartsWith("txt") Then
                allTxt.Add(ctr)
            End If
        Next
    End Sub

    Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja As Control In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' True as soon as any box in the list is disabled, which happens only through lockCajas.
    ''' </summary>
    Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each caja As Control In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Built from the current combo values, and used by lanzame when the saved row has no CODIGO.
    ''' An empty air combo makes Equals throw, and Nothing is returned.
    ''' </summary>
    Function codigoOn() As String
        Try
            ' This builds 13 dash-joined fields. Air "Z" with air jet B gives
            ' "...-Z-310-SB-9010-000-PS-L9010-B-SM-A0"; any other air value gives "P0-0000" in
            ' two of those places, and its jet C.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}",
                      cmbTipo.SelectedValue,    'construir un string para compara no solo con el codigoBase
                      cmbEjecucion.SelectedValue,
                      cmbLamasDis.SelectedValue,
                      cmbAire.SelectedValue,
                      "310",
                      "SB",
                      "9010",
                      "000",
                      If(cmbAire.SelectedValue.Equals("Z"), "PS", "P0"),
                      If(cmbAire.SelectedValue.Equals("Z"), "L9010", "0000"),
                      cmbVena.SelectedValue,
                      "SM",
                      "A0")
        Catch ex As Exception : Return Nothing : End Try
    End Function

    ''' <summary>
    ''' Returns True only when the dialog closes with estado set. The Using block disposes the
    ''' dialog even when the refusal is raised as an exception inside it.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using cod As New frmDQJcode(l)
                cod.ShowDialog()
                If Not cod.estado Then Throw New Exception
            End Using
        Catch ex As Exception : Return False : End Try
        Return True
    End Function

End Class
