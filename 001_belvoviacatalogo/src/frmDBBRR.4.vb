' Event handlers and helpers for a form that lists models in dgModels from dtModels, shows one
' model's values, and checks and completes a set of numeric input boxes before calculating. Text
' comparisons here are case-insensitive because of Option Compare Text, which affects the "DBBRR",
' "frmProyecto", LAMAS and misFiltros checks. The filter helpers build
' dtModels.DefaultView.RowFilter one clause at a time, and FILTRO refreshes the row count label
' after each change. lanzame fills the combos and boxes from a project row and calls Calcula,
' while fichaRevisada refreshes the limits from iModel before validating. lockCajas disables boxes
' according to Cuadros, and isLockAny requires at least one disabled box.
Option Compare Text
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.controles.EventosDB
Imports BELVOVIA.controles
Imports belvovia.datos.Api.PIM
Imports GalvaVia.REJILLAS
Partial Public Class frmDBBRR
	Inherits frmBaseA

#Region "Declaraciones"

    ''' <summary>
    ''' Clicks on a header have a row or column index of -1 and are ignored. The grid's current row
    ''' index is used as a position in dtModels.DefaultView, so the grid must show rows in the
    ''' view's sorted and filtered order.
    ''' </summary>
    Private Sub DataGridView1_CellMouseDoubleClick(sender As Object, e As DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        If superFrm.withBIMLinear Then Exit Sub
        If e.RowIndex < 0 Or e.ColumnIndex < 0 Then Exit Sub

        Dim f As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
        f.ShowDialog()
        If f.DialogResult = Windows.Forms.DialogResult.Yes Then
            almacenDBBRR.cargaUno(Me.dtModels.DefaultView.Item(Me.dgModels.CurrentRow.Index).Row)
        End If
        ' A form shown with ShowDialog is not disposed when it closes, so it is disposed here.
        f.Dispose()
    End Sub
#End Region

#Region "Procedimientos"

    ''' <summary>
    ''' Fills the result labels from a model row. The integer fields always show a number, even "0",
    ''' while a double field that equals 0 is left blank. For example, X = 2.456 shows "2.46" with
    ''' "#0.0#", X = 2.5 shows "2.5", and X = 0 shows "". A DBNull or non-numeric item makes CInt or
    ''' CDbl throw, and that exception is stored on objError, which is then thrown instead.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin.Item("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin.Item("LWA")).ToString("#0")
            rApt.Text = CInt(Lin.Item("APT")).ToString("#0")
            If CDbl(Lin.Item("X")) = 0 Then rX.Text = "" Else rX.Text = CDbl(Lin.Item("X")).ToString("#0.0#")
            If CDbl(Lin.Item("VMAX")) = 0 Then rVmax.Text = "" Else rVmax.Text = CDbl(Lin.Item("VMAX")).ToString("#0.00")
            If CDbl(Lin.Item("ATOH")) = 0 Then rATH.Text = "" Else rATH.Text = CDbl(Lin.Item("ATOH")).ToString("#0.0")
            If CDbl(Lin.Item("YH")) = 0 Then rYH.Text = "" Else rYH.Text = CDbl(Lin.Item("YH")).ToString("#0.0")
            If CDbl(Lin.Item("I")) = 0 Then rI.Text = "" Else rI.Text = CDbl(Lin.Item("I")).ToString("#0.0")
            If CDbl(Lin.Item("TV")) = 0 Then rTv.Text = "" Else rTv.Text = CDbl(Lin.Item("TV")).ToString("#0.00")
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub Navegar(ByVal file As String)
        Try
            ' A missing file navigates to an empty string, and any navigation exception is
            ' swallowed.
            visorHtml.Navigate(If(IO.File.Exists(file), file, ""))
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Validates the input boxes before a calculation. Boxes stop at the first failure, which gets
    ''' focus and raises message 5201 with its label and limit text. A box holding 0 skips its limit
    ''' check. Empty text makes CDbl throw, and that exception is wrapped in objError like the
    ''' validation messages.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' This must run first so that LimitesMira compares against the current iModel's
            ' limits.
            limitesForm()

            If CDbl(txtVk.Text) <> 0 Then
                If txtVk.LimitesMira(0, 0, False) = False Then
                    txtVk.Focus()
                    Throw New Exception(String.Format("{0} Vk {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtVk.limiteText))
                End If
            End If
            If CDbl(txtVZU.Text) <> 0 Then
                If txtVZU.LimitesMira(0, 0, False) = False Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If
            If CDbl(txtLWA.Text) <> 0 Then
                If txtLWA.LimitesMira(0, 0, False) = False Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If
            If CDbl(txtAPT.Text) <> 0 Then
                If txtAPT.LimitesMira(0, 0, False) = False Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If txtX.LimitesMira(0, 0, False) = False Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If
            If CDbl(txtVMAX.Text) <> 0 Then
                If txtVMAX.LimitesMira(0, 0, False) = False Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If
            If CDbl(txtATH.Text) <> 0 Then
                If txtATH.LimitesMira(0, 0, False) = False Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
                End If
            End If
            If CDbl(txtYH.Text) <> 0 Then
                If txtYH.LimitesMira(0, 0, False) = False Then
                    txtYH.Focus()
                    Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If txtI.LimitesMira(0, 0, False) = False Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If txtTV.LimitesMira(0, 0, False) = False Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", controles.superFrm.textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            ' Vk is not part of this test. Because And does not short-circuit, all nine boxes are
            ' converted, so any one of them holding empty text throws here.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATH.Text) = 0 And CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", controles.superFrm.textosTB))
            End If

            ' At least one box must have been disabled by lockCajas; otherwise the same message
            ' 5210 is raised.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", controles.superFrm.textosTB))

        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies each box's minimum from index 0 and its maximum from index 1 of the matching iModel
    ''' array. Exceptions are swallowed, so a failure keeps the limits assigned before it and leaves
    ''' the rest as they were.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVk.limiteMinimo = Me.iModel.VkLim(0) : txtVk.limiteMaximo = Me.iModel.VkLim(1)
            txtVZU.limiteMinimo = Me.iModel.VZULim(0) : txtVZU.limiteMaximo = Me.iModel.VZULim(1)
            txtLWA.limiteMinimo = Me.iModel.LwaLim(0) : txtLWA.limiteMaximo = Me.iModel.LwaLim(1)
            txtAPT.limiteMinimo = Me.iModel.AptLim(0) : txtAPT.limiteMaximo = Me.iModel.AptLim(1)

            txtX.limiteMinimo = Me.iModel.XLim(0) : txtX.limiteMaximo = Me.iModel.XLim(1)
            txtVMAX.limiteMinimo = Me.iModel.VmaxLim(0) : txtVMAX.limiteMaximo = Me.iModel.VmaxLim(1)
            txtATH.limiteMinimo = Me.iModel.AthLim(0) : txtATH.limiteMaximo = Me.iModel.AthLim(1)
            txtYH.limiteMinimo = Me.iModel.YhLim(0) : txtYH.limiteMaximo = Me.iModel.YhLim(1)
            txtI.limiteMinimo = Me.iModel.ILim(0) : txtI.limiteMaximo = Me.iModel.ILim(1)
            txtTV.limiteMinimo = Me.iModel.TvLim(0) : txtTV.limiteMaximo = Me.iModel.TvLim(1)
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' When Proyecto is 0, the store form for "DBBRR" is opened as an MDI child in mode 0, and a
    ''' copy that is already open is restored and focused instead of opening a second one. Otherwise
    ''' a new store form is shown modally in mode 9 and then disposed. The first branch reads
    ''' Me.MdiParent, so the form must be an MDI child there.
    ''' </summary>
    Public Sub miAlmacen()
        Dim i As Integer
        Dim mi_fm As Form
        Dim TablaAlmacen As DataTable
        Try
            If Proyecto = 0 Then
                'Buscamos si ya esta abierto no lo abrimos de nuevo
                For i = 0 To Me.MdiParent.MdiChildren.Length - 1
                    mi_fm = Me.MdiParent.MdiChildren(i)
                    If TypeOf mi_fm Is frmAlmacenRejillas Then
                        If CType(mi_fm, frmAlmacenRejillas).miProducto = "DBBRR" Then
                            With CType(mi_fm, frmAlmacenRejillas)
                                .Show()
                                .Focus()
                                .WindowState = FormWindowState.Normal
                            End With
                            Exit Sub
                        End If
                    End If
                Next
                'Si el Formualrio No esta aierto lo abrimos
                TablaAlmacen = almacenDBBRR.getAlmacen
                With New frmAlmacenRejillas(TablaAlmacen, "DBBRR", 0)
                    .MdiParent = Me.ParentForm
                    .Show()
                    .Focus()
                End With
            Else
                'Si es Proyecto
                TablaAlmacen = almacenDBBRR.getAlmacen
                With New frmAlmacenRejillas(TablaAlmacen, "DBBRR", 9)
                    .ShowDialog()
                    .Focus()
                    .Dispose()
                End With
            End If

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' An empty Valor clears both the caption and the filter. Otherwise Texto is appended to the
    ''' caption and Valor is joined to the existing filter with " And ". For example, a filter of
    ''' "A=1" plus "B='x'" becomes "A=1 And B='x'". The count label is refreshed in both cases.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                Me.msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If Not Me.dtModels.DefaultView.RowFilter = "" Then Valor = " And " & Valor
                Me.dtModels.DefaultView.RowFilter &= Valor
            End If
            Me.msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), Me.dtModels.DefaultView.Count)
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Adds a clause for the current cell's column and value, and does nothing when the view is
    ''' empty.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If Me.dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Valor As String = ""
            Dim txt As String = ""
            Dim c As DataGridViewCell = Me.dgModels.CurrentCell
            Dim cmi As String = c.DataGridView.Columns(c.ColumnIndex).Name
            Dim cmText As String = c.DataGridView.Columns(c.ColumnIndex).HeaderText
            ' Only columns in misFiltros can filter. A column that already has a clause in the
            ' filter text is not added again.
            If Array.Exists(misFiltros, Function(x) x = cmi) Then
                ' The pattern looks for the column name at the start of the filter or after " And
                ' ", followed by " IS NULL" or "=". This matches the form that FILTRO writes.
                If Not System.Text.RegularExpressions.Regex.IsMatch(Me.dtModels.DefaultView.RowFilter, "(^| And )" & System.Text.RegularExpressions.Regex.Escape(cmi) & "( IS NULL|=)") Then
                    If c.ValueType.Name = "String" Then
                        ' Single quotes are doubled inside the literal, so O'B becomes 'O''B'.
                        Valor = String.Format("{0}='{1}'", cmi, Convert.ToString(c.Value).Replace("'", "''"))
                    Else
                        ' A non-string null becomes "IS NULL". Other values are written with
                        ' invariant culture, so 2.5 stays "col=2.5" even where the decimal
                        ' separator is a comma.
                        Valor = If(c.Value Is Nothing OrElse IsDBNull(c.Value), String.Format("{0} IS NULL", cmi), String.Format(Globalization.CultureInfo.InvariantCulture, "{0}={1}", cmi, c.Value))
                    End If
                    ' The caption uses the header text and the value in the current culture. The
                    ' trailing space separates captions that are appended one after another.
                    txt = String.Format("{0}={1} ", cmText, c.Value)
                End If
            End If
            If Not Valor = "" Then FILTRO(Valor, txt)
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' This only acts when llamado is frmProyecto. A row with an xTipo column already carries the
    ''' combo codes and its CODIGO. Any other row is mapped instead: the type is fixed to "DBBRR",
    ''' COMPUERTA 0 gives "SN", and LAMAS is translated.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Dim txt As String
        Dim nc As Integer
        Try
            If llamado.Name = "frmProyecto" Then
                If l.Table.Columns.Contains("xTipo") Then
                    cmbTipo.SelectedValue = l.Item("xTipo")
                    cmbNW.SelectedValue = l.Item("NW")
                    miL = l.Item("L").ToString
                    miS = l.Item("RANURAS").ToString
                    cmbModImpulsion.SelectedValue = l.Item("xModImpulsion")
                    cmbSSK.SelectedValue = l.Item("xCompuerta")
                    cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                Else
                    cmbTipo.SelectedValue = "DBBRR"
                    cmbNW.SelectedValue = l.Item("NW")
                    miL = l.Item("L").ToString
                    miS = l.Item("RANURAS").ToString
                    nc = l.Item("COMPUERTA")
                    ' On a single-line If, everything after Else belongs to Else, so cmbCompuerta
                    ' is set only when COMPUERTA is not 0.
                    If nc = 0 Then cmbSSK.SelectedValue = "SN" Else cmbSSK.SelectedValue = "SS" : cmbCompuerta.SelectedValue = CInt(l.Item("COMPUERTA"))

                    txt = l.Item("LAMAS").ToString
                    ' He maps to E, Hb to B, V to V and K to K. Any other LAMAS value leaves
                    ' cmbModImpulsion as it was.
                    If txt = "He" Then
                        cmbModImpulsion.SelectedValue = "E"
                    ElseIf txt = "Hb" Then
                        cmbModImpulsion.SelectedValue = "B"
                    ElseIf txt = "V" Then
                        cmbModImpulsion.SelectedValue = "V"
                    ElseIf txt = "K" Then
                        cmbModImpulsion.SelectedValue = "K"
                    End If
                End If
                ' Enabled is read after the combos are set, so only boxes that are still editable
                ' receive values. For example, VZU 12500 becomes "12,500" with a comma group
                ' separator.
                If txtVk.Visible Then
                    txtVk.Text = Format(CDbl(l.Item("vk").ToString), "#0.0")
                End If
                If txtVZU.Enabled Then
                    txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                End If
                If txtLWA.Enabled Then
                    txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                End If
                If txtAPT.Enabled Then
                    txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                End If
                If txtX.Enabled Then
                    txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                End If
                If txtVMAX.Enabled Then
                    txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                End If
                If txtATH.Enabled Then
                    txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.0")
                End If
                If txtYH.Enabled Then
                    txtYH.Text = Format(CDbl(l.Item("YH").ToString), "#0.0")
                End If
                If txtI.Enabled Then
                    txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                End If
                If txtTV.Enabled Then
                    txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                End If
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l.Item("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                ' The code is set before Calcula runs, and the flag shows that it was not built
                ' fresh.
                Me._nwCode = False
                Me.BringToFront()
                Me.Calcula()
            End If
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Unlocking everything before re-locking lets a box become editable again once a value it
    ''' depends on is cleared. Non-numeric text other than an empty box, such as a lone minus sign
    ''' mid-typing, leaves the previous lock state unchanged. txtVk is not in this list and never
    ''' triggers it.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        ' sender is Object, so Text is resolved by late binding at run time.
        If Not IsNumeric(sender.Text) AndAlso sender.Text <> "" Then Exit Sub
        unlockAll(allTxt)
        lockCajas()
    End Sub
    ''' <summary>
    ''' For each Cuadros entry, the box "txt" &amp; CUADRO is disabled when it is enabled, holds 0,
    ''' and every box named in the comma list FUNCION is either non-zero or already disabled. For
    ''' example, with entry X and FUNCION "VZU,APT", VZU 500, APT 20 and X 0, txtX is disabled.
    ''' Names in FUNCION are not trimmed, so they must have no spaces.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each row As CuadroFN.DTOs.ObjCuadroFn In Cuadros
                Dim txtList As List(Of String) = row.FUNCION.Split(",").ToList
                Dim mycaja As mCaja = FormCtrlByName("txt" & row.CUADRO)

                If mycaja.valorNumerico = 0 And mycaja.Enabled = True Then
                    Dim lockCaja = True
                    For Each cajaTxt As String In txtList
                        Dim mycajaTxt As mCaja = FormCtrlByName("txt" & cajaTxt)
                        lockCaja = lockCaja And (mycajaTxt.valorNumerico <> 0 Or mycajaTxt.Enabled = False)
                    Next

                    If lockCaja Then
                        mycaja.Enabled = False
                        ' A newly disabled box can complete another entry's condition, so the scan
                        ' restarts. Each restart follows one more disabled box, and boxes are
                        ' never re-enabled here, so the recursion ends.
                        lockCajas()
                    End If
                End If

            Next
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnCalculo are collected. allTxt is not cleared first, so a second
    ''' call adds the boxes again.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctrol As Control In pnCalculo.Controls
            If TypeOf (ctrol) Is mCaja AndAlso CStr(ctrol.Name).StartsWith("txt") Then
                allTxt.Add(ctrol)
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each iCaja As mCaja In cajas
            iCaja.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' An empty list returns False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each iCaja As mCaja In cajas
            If Not iCaja.Enabled Then Return True
        Next

        Return False
    End Function
    ''' <summary>
    ''' Builds a 13-part code joined by hyphens from the selected combo values and fixed segments.
    ''' For example, DBBRR, 200, E and SN give "DBBRR-Z-200-0000-E-SB-9010-L9005-00-6U-SN-GD0-EM". A
    ''' combo with nothing selected leaves its segment empty, and any exception returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try

            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", cmbTipo.SelectedValue,
                            "Z", cmbNW.SelectedValue, "0000",
                            cmbModImpulsion.SelectedValue,
                            "SB", "9010", "L9005",
                            "00", "6U", cmbSSK.SelectedValue, "GD0", "EM")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Shows the code dialog for the row and returns False when its estado is False after it closes
    ''' or when any exception occurs; otherwise it returns True. Using disposes the dialog even when
    ''' the exception is thrown inside it.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try

            Using f As New frmDBBRRcode(l)
                f.ShowDialog()
                If Not f.estado Then Throw New Exception
            End Using

        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region
End Class
