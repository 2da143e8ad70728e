' Runs the PUSH unit data form: it shows catalogue rows, filters them, loads a selected row into
' the input boxes, checks those inputs and opens the stored-items window. Option Compare Text
' makes every "=" string comparison in the file case-insensitive, including the form-name, product
' and column-name checks. Typing in any input box unlocks all boxes and then runs lockCajas again,
' which disables boxes that the cuadros rules can derive from the values already given.
' fichaRevisada later requires at least one box to be locked this way. lanzame fills the boxes and
' combos from a row, builds the unit code and then calls Calcula.
Option Compare Text

Imports System.IO
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.datos
Imports BELVOVIA.datos.Excepcion


Partial Public Class frmPUSH
    Inherits controles.frmBaseA

    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As System.Windows.Forms.DataGridViewCellMouseEventArgs) _
        Handles dgModels.CellMouseDoubleClick
        ' Header clicks report -1 for the row or column index and are ignored. The row passed on
        ' is looked up through DefaultView by the current row's index, so the grid index is read
        ' in the view's filtered and sorted order.
        If withBIMLinear Then Exit Sub
        If e.RowIndex < 0 OrElse e.ColumnIndex < 0 Then Return
        Dim frmAvisoNw As New controles.frmAvisoNw(SacaError("5206", textosTB), "", 1, 1, Nothing)

        frmAvisoNw.ShowDialog()

        If frmAvisoNw.DialogResult = DialogResult.Yes Then almacenPUSH.cargaUno(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
        frmAvisoNw.Dispose()
    End Sub
    ''' <summary>
    ''' Integer fields are always shown, rounded by CInt. Decimal fields show blank when they are
    ''' zero, so X = 0 gives "" and X = 2.36 gives "2.4". A clsError is passed up unchanged; any
    ''' other exception is wrapped in the shared objError and thrown.
    ''' </summary>
    Public Sub CARGAFICHA(Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")

            If CDbl(Lin("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin("X")).ToString("#0.0")
            If CDbl(Lin("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            If CDbl(Lin("ATOK")) = 0 Then rAtk.Text = "" Else rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            If CDbl(Lin("ATOH")) = 0 Then rATH.Text = "" Else rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            If CDbl(Lin("YH")) = 0 Then rYH.Text = "" Else rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            If CDbl(Lin("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin("I")).ToString("#0.0")
            If CDbl(Lin("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin("TV")).ToString("#0.00")

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub Navegar(ByVal ruta As String)
        Try
            ' When the file does not exist, the viewer is given an empty address instead of the
            ' path. Errors here are shown to the user instead of being thrown, and non-clsError
            ' ones are tagged "Configurador".
            visorHtml.Navigate(If(File.Exists(ruta), ruta, ""))
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
#Region "Calculo"
    ''' <summary>
    ''' Checks the inputs before a calculation and throws on the first problem, after moving focus
    ''' to the box at fault. Limits are reloaded from iModel first, so the range checks follow the
    ''' current model.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()

            ' A zero value skips the range check, because zero means the box is left for the
            ' calculation to derive. Only non-zero values must lie within the model limits.
            If Not txtVZU.Text = 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If
            If Not txtLWA.Text = 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If
            If Not txtAPT.Text = 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If
            If Not txtX.Text = 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If
            If Not txtVMAX.Text = 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If
            If Not txtATK.Text = 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If
            If Not txtATH.Text = 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
                End If
            End If
            If Not txtYH.Text = 0 Then
                If Not txtYH.LimitesMira(0, 0, False) Then
                    txtYH.Focus()
                    Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
                End If
            End If
            If Not txtI.Text = 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If
            If Not txtTV.Text = 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            ' Runs only after every non-zero value has passed its range check. The form is
            ' rejected only when all ten boxes are zero.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtVMAX.Text = 0 _
            And txtATK.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If


            ' At least one box must have been disabled by lockCajas. Otherwise the given values
            ' are not enough to derive any missing value, and the same 5210 message is raised.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))

        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub
#End Region
#Region "limites Modelo"
    ''' <summary>
    ''' Index 0 of each model limit pair becomes the box's minimum and index 1 its maximum.
    ''' LimitesMira and limiteText in fichaRevisada read these limits.
    ''' </summary>
    Private Sub limitesForm()
        Try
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
            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)
            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region
#Region "Almacen"
    Public Sub miAlmacen()
        ' With no open project, an already open store window for "PUSH" is reused and brought
        ' forward, so only one is opened. Inside a project, a new window is shown modally and
        ' disposed once it closes.
        If Proyecto = 0 Then
            For Each f As Form In MdiParent.MdiChildren
                If TypeOf f Is frmAlmDif AndAlso CType(f, frmAlmDif).miProducto = "PUSH" Then
                    With CType(f, frmAlmDif)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next
            Dim dt = almacenPUSH.getAlmacen
            With New frmAlmDif(dt, "PUSH", 0)
                .MdiParent = ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim dt = almacenPUSH.getAlmacen
            With New frmAlmDif(dt, "PUSH", 9)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the row filter and its visible text. Any other value is ANDed
    ''' onto the filter already in place, so "LAMAS=3" added to "TIPO='A'" gives "TIPO='A' AND
    ''' LAMAS=3". The row count shown is recounted after each change.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Adds a filter for the current cell's column and value, but only for columns listed in
    ''' misFiltros.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim miFiltro As String = ""
            Dim mifiltroVisible As String = ""

            Dim mCelda = dgModels.CurrentCell
            Dim miColumna = mCelda.DataGridView.Columns(mCelda.ColumnIndex).Name
            Dim miColumnaTXT = mCelda.DataGridView.Columns(mCelda.ColumnIndex).HeaderText

            ' Adding " AND " to the front of the existing filter lets its first term match too.
            ' With filter "LAMAS=3", a second filter on LAMAS is refused because " AND LAMAS=3"
            ' contains " AND LAMAS=".
            If Array.Exists(Of String)(misFiltros, Function(x As String) x = miColumna) AndAlso _
            Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & miColumna & "=") Then
                ' String values are quoted with single quotes, and any single quote inside is
                ' doubled. Other values are written with the invariant culture, so decimals use
                ' "." as DataView expressions need.
                If mCelda.ValueType.Name = "String" Then
                    miFiltro = String.Format("{0}='{1}'", miColumna, Convert.ToString(mCelda.Value).Replace("'", "''"))
                Else
                    miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miColumna, mCelda.Value)
                End If
                ' The visible text uses the column header and ends with a space, so later filters
                ' appended by FILTRO stay separated.
                mifiltroVisible = String.Format("{0}={1} ", miColumnaTXT, mCelda.Value)
            End If
            If miFiltro <> "" Then
                FILTRO(miFiltro, mifiltroVisible)
            End If
        Catch ex As Exception
            msgError(ex.Message)
            Exit Sub
        End Try
    End Sub
#End Region
#Region "Lazamiento"

    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Only a call from the frmProyecto form loads anything. Rows that have an xTipo column
            ' take their combo values straight from the x-prefixed columns.
            If llamado.Name = "frmProyecto" Then
                miNW = l("NW").ToString
                If l.Table.Columns.Contains("xTipo") Then
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbEjecucion.SelectedValue = l("xEjecucion")
                    cmbSalida.SelectedValue = l("LAMAS")
                    cmbAngulo.SelectedValue = l("xAngulo")
                    cmbMontaje.SelectedValue = l("xMontaje")
                    cmbCompuerta.SelectedValue = l("DV")
                Else
                    cmbTipo.SelectedValue = "PUSH"
                    ' Other rows are treated as PUSH. Their execution code is TIPO with its first
                    ' five characters removed, left-padded with "0" to two digits, so a TIPO of
                    ' "ABCDE7" gives "07".
                    cmbEjecucion.SelectedValue = l("TIPO").ToString.Remove(0, 5).PadLeft(2, "0")
                    cmbSalida.SelectedValue = l("LAMAS")
                    cmbAngulo.SelectedValue = l("COMPUERTA")
                    ' A COMPUERTA of "270" selects mounting "W"; any other value selects "F".
                    cmbMontaje.SelectedValue = If(l("COMPUERTA") = "270", "W", "F")
                    cmbCompuerta.SelectedValue = l("DV")
                End If

                ' Only enabled boxes are filled, so boxes that lockCajas has disabled keep their
                ' empty, derived state.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")

                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    ' codigoOn reads the combos, so it must run after the combos have been set
                    ' above.
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try

    End Sub
#End Region
#Region "eventos TXT"
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles _
            txtTV.TextChanged, txtI.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, _
            txtLWA.TextChanged, txtAPT.TextChanged, txtVZU.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        ' Text that is neither numeric nor empty, such as a half-typed value, leaves the current
        ' lock state as it is.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
#End Region
#Region "cuadros"
    ''' <summary>
    ''' Each cuadro rule names a target box (CUADRO) and a comma list of source boxes (FUNCION). An
    ''' enabled target holding zero is disabled when every source is either non-zero or already
    ''' disabled. With a rule X from "VZU,APT", VZU = 500 and APT = 20 disable txtX.
    ''' </summary>
    Public Sub lockCajas()
        Try
            'Espera a ver las cajas que podemos bloquear
            For Each cuadro As ZenlaTo.DifusoresComun.objCuadroFn In cuadros

                Dim cajas = New List(Of String)(cuadro.FUNCION.Split(","))
                Dim cm As controles.mCaja = FormCtrlByName("txt" & cuadro.CUADRO)
                If cm.valorNumerico = 0 And cm.Enabled Then
                    Dim isLock As Boolean = True
                    For Each cajita As String In cajas
                        Dim x As controles.mCaja = FormCtrlByName("txt" & cajita)
                        isLock = isLock And (x.valorNumerico <> 0 Or Not (x.Enabled))
                    Next
                    If isLock Then
                        cm.Enabled = False
                        ' Disabling a box can satisfy other rules, so the scan starts again from
                        ' the first rule. Each pass disables one more box, so the recursion ends.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
#End Region
#Region "TxtList"
    ''' <summary>
    ''' Takes only direct children of pnCalculo that are mCaja controls named with "txt". Each call
    ''' appends to allTxt without clearing it.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(ctrl)
            End If
        Next
    End Sub
    Public Sub unlockAll(ByVal cajas As List(Of controles.mCaja))
        For Each cajita As controles.mCaja In cajas
            cajita.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns True as soon as one box is disabled; an empty list returns False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of controles.mCaja)) As Boolean
        For Each cajita As controles.mCaja In cajas
            If cajita.Enabled = False Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region
#Region "Codigo"
    Public Function codigoOn() As String
        Try
            ' Builds a 12-part code joined by dashes from the execution, angle and mounting combos
            ' and fixed parts. A compuerta value of 0 gives "DV0" and any other value "DV1". For
            ' example: "PUSH-05-000-SV-0000-270-W-AA-E000-DV1-KA0-AD0".
            codigoOn = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}", _
                                     "PUSH", cmbEjecucion.SelectedValue, "000", "SV", "0000", cmbAngulo.SelectedValue, _
                                     cmbMontaje.SelectedValue, "AA", "E000", If(cmbCompuerta.SelectedValue = 0, "DV0", "DV1"), _
                                    "KA0", "AD0")
        Catch ex As Exception
            ' Any failure, such as a combo with no selection, returns Nothing instead of a code.
            codigoOn = Nothing
        End Try
    End Function
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            ' The dialog edits the row, and True is returned only if its estado is set when it
            ' closes. A failure to create or show the dialog also returns False.
            Using s As New frmPUSHcode(l)
                s.ShowDialog()
                If Not s.estado Then Throw New Exception()
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region
End Class
