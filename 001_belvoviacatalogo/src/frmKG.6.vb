' Supports an input form for a grille model: it copies minimum and maximum limits onto the numeric
' boxes, opens a stock list window, builds row filters over dtModels from the grid's current cell,
' and loads a chosen DataRow into the combos and boxes before recalculating. Every numeric edit
' rebuilds the box locks: all boxes in allTxt are unlocked, then lockCajas disables zero-valued
' boxes whose sibling boxes in Cuadros are all filled or disabled. chargeTxtList has to fill
' allTxt before the first edit, or unlockAll has no boxes to unlock. Option Compare Text makes the
' = comparisons on strings here case-insensitive.
Option Compare Text

Imports GalvaVia.REJILLAS

Partial Public Class frmKG
    Inherits controles.frmBaseA

    ' declaraciones

    Private Sub limitesForm()
        ' Index 0 of each limit array is the minimum and index 1 the maximum. A clsError is
        ' rethrown unchanged, and any other exception is wrapped in objError first.
        Try
            txtVk.limiteMinimo = iModel.VkLim(0)
            txtVk.limiteMaximo = iModel.VkLim(1)
            txtVZU.limiteMinimo = iModel.VZULim(0)
            txtVZU.limiteMaximo = iModel.VZULim(1)
            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)
            txtAPT.limiteMinimo = iModel.AptLim(0)
            txtAPT.limiteMaximo = iModel.AptLim(1)
            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)
            txtY.limiteMinimo = iModel.YLim(0)
            txtY.limiteMaximo = iModel.YLim(1)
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
        Catch ex As datos.Excepcion.clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Sub miAlmacen()
        ' With Proyecto = 0 the stock list is an MDI child that is reused if one for "KG" is
        ' already open. Otherwise a fresh modal copy is created with mode 9.
        If Proyecto = 0 Then
            For Each f As Form In Me.MdiParent.MdiChildren
                If TypeOf f Is frmAlmacenRejillas AndAlso CType(f, frmAlmacenRejillas).miProducto = "KG" Then
                    With CType(f, frmAlmacenRejillas)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    ' Leaving here keeps a second window for the same product from opening.
                    Exit Sub
                End If
            Next
            Dim dtAlmacen = almacenKG.getAlmacen
            Dim almacen = New frmAlmacenRejillas(dtAlmacen, "KG", 0)
            With almacen
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim dtAlmacen = almacenKG.getAlmacen
            Dim almacen = New frmAlmacenRejillas(dtAlmacen, "KG", 9)
            With almacen
                ' ShowDialog blocks until the window closes, and a closed modal form is not
                ' disposed on its own, hence the Dispose.
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub

    ''' <summary>
    ''' Filtra Listado Almacén
    ''' </summary>
    Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            ' An empty Valor clears both the filter and its description, so calling FILTRO() with
            ' no arguments resets the list.
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                ' Clauses accumulate. For example, a filter of "H=300" plus Valor "L=600" becomes
                ' "H=300 And L=600".
                If Not dtModels.DefaultView.RowFilter = "" Then Valor = " And " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            ' The total shows how many rows pass the current filter.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", belvovia.controles.superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            Dim columnaF, columnaT As String

            ' With no visible rows there is no cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim Valor As String = ""
            Dim Texto As String = ""
            With dgModels.CurrentCell
                columnaF = .DataGridView.Columns(.ColumnIndex).Name
                columnaT = .DataGridView.Columns(.ColumnIndex).HeaderText

                ' Only columns listed in misFiltros can filter, and a column is skipped once the
                ' current filter text has a clause for it.
                If Array.Exists(misFiltros, Function(x) x = columnaF) AndAlso Not (dtModels.DefaultView.RowFilter.StartsWith(columnaF & "=") OrElse dtModels.DefaultView.RowFilter.Contains(" And " & columnaF & "=")) Then
                    ' Strings are quoted, with single quotes doubled. Other values use the
                    ' invariant culture, so 1,5 under a Spanish locale is written as "X=1.5", the
                    ' form RowFilter parses.
                    If .ValueType.Name = "String" Then
                        Valor = String.Format("{0}='{1}'", columnaF, Convert.ToString(.Value).Replace("'", "''"))
                    Else
                        Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columnaF, .Value)
                    End If
                    ' The description uses the header text and the value in the current culture,
                    ' with a trailing space that separates successive clauses in msjFiltro.
                    Texto = String.Format("{0}={1} ", columnaT, .Value)
                End If
            End With

            If Valor <> "" Then FILTRO(Valor, Texto)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Sub lanzame(l As DataRow)
        Try
            ' Rows are only loaded when the form was opened from frmProyecto.
            If llamado.Name = "frmProyecto" Then
                ' Rows that have xTipo carry the combo values directly. Other rows are mapped, and
                ' any TIPO or LAMAS value not listed leaves that combo unchanged.
                If l.Table.Columns.Contains("xTipo") Then
                    miH = l("H").ToString
                    miL = l("L").ToString
                    _AK = l("AK_CODIGO").ToString
                    _AKTexto = l("AK_TEXTO").ToString
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbEjecucion.SelectedValue = l("xEjecucion")
                    cmbLamas.SelectedValue = l("xLamas")
                    cmbAire.SelectedValue = l("AIRE")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                    cmbProyeccion.SelectedValue = l("MONTAJE")
                    cmbVena.SelectedValue = l("xVena")
                Else
                    miH = l("H").ToString
                    miL = l("L").ToString

                    Select Case l("TIPO").ToString
                        Case "KG 8" : cmbLamas.SelectedValue = "08"
                        Case "KG 15" : cmbLamas.SelectedValue = "15"
                    End Select
                    cmbAire.SelectedValue = l("AIRE")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                    cmbProyeccion.SelectedValue = l("MONTAJE")
                    Select Case l("LAMAS").ToString
                        ' An empty LAMAS maps to "L000". For example, "44" maps to "L044".
                        Case "" : cmbVena.SelectedValue = "L000"
                        Case "44" : cmbVena.SelectedValue = "L044"
                        Case "84" : cmbVena.SelectedValue = "L084"
                    End Select
                End If

                ' Each text assignment fires txt_TextChanged and rebuilds the locks, so a box
                ' disabled by an earlier fill fails its Enabled check and keeps its old text.
                If txtVk.Visible Then txtVk.Text = Format(CDbl(l("vk").ToString), "#0.0")
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")

                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")

                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                ' The code comes from the row's CODIGO when it has one; otherwise codigoOn builds
                ' it from the current combos.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = CStr(l("CODIGO"))
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False

                Me.BringToFront()
                ' Calcula runs last, once every combo and box holds the row's values.
                Me.Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub

    Private Sub txt_TextChanged(sender As Object, e As System.EventArgs) Handles _
        txtVZU.TextChanged, txtATK.TextChanged, txtAPT.TextChanged, txtX.TextChanged,
        txtLWA.TextChanged, txtTV.TextChanged, txtY.TextChanged, txtVMAX.TextChanged,
        txtYH.TextChanged, txtATH.TextChanged, txtXKR.TextChanged, txtI.TextChanged

        ' Locks are rebuilt from scratch on every numeric edit, so clearing a value can free boxes
        ' it had locked. Non-numeric text, such as a lone minus sign mid-typing, leaves the current
        ' locks unchanged.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' The order matters: clearing all locks first lets lockCajas judge every box from the
            ' fresh values.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    Public Sub lockCajas()
        Try
            'Bloqueamos si vale cero y ninguno de sus hermanos es cero
            For Each c In Cuadros
                ' FUNCION lists sibling names separated by commas, and each name is resolved to
                ' the control "txt" plus that name.
                Dim hermanos As List(Of String) = New List(Of String)(c.FUNCION.Split(","c))
                Dim txt = CType(FormCtrlByName("txt" & c.CUADRO), controles.mCaja)
                If txt.valorNumerico = 0 And txt.Enabled Then
                    Dim bloqueo As Boolean = True
                    For Each h In hermanos
                        Dim oHermano = CType(FormCtrlByName("txt" & h), controles.mCaja)
                        ' A zero, enabled box stays locked only if every sibling is nonzero or
                        ' already disabled. For example, with siblings X and Y, X=0 and Y=2
                        ' disables X, but X=0 and Y=0 leaves both enabled.
                        bloqueo = bloqueo And (oHermano.valorNumerico <> 0 Or Not oHermano.Enabled)
                    Next
                    ' Disabling one box can let another box meet the rule, so the scan restarts.
                    ' Each restart follows one more box being disabled, which bounds the
                    ' recursion.
                    If bloqueo Then txt.Enabled = False : Me.lockCajas()
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub chargeTxtList()
        ' Only direct children of pnCalculo whose names start with "txt" are collected. allTxt is
        ' not cleared, so each call appends the boxes again.
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is controles.mCaja AndAlso ctr.Name.StartsWith("txt") Then
                allTxt.Add(CType(ctr, controles.mCaja))
            End If
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of controles.mCaja))
        For Each caja In cajas
            caja.Enabled = True
        Next
    End Sub

    Public Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
        ' Returns True at the first disabled box; an empty list gives False.
        For Each caja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

    Public Function codigoOn() As String
        Try
            ' Builds twelve dash-separated segments: type, execution, blades and vena come from
            ' the combos, and the rest are fixed literals. Any exception makes it return Nothing.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}",
                cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbLamas.SelectedValue, "0000",
                "000", "N", cmbVena.SelectedValue, "SV", "0000",
                "SM", "ER0", "BN")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            ' The dialog edits the row. If estado is false on close, the thrown exception is
            ' caught and the method returns False, and Using disposes the dialog either way.
            Using cd As frmKGcode = New frmKGcode(l)
                cd.ShowDialog()
                If Not cd.estado Then Throw New Exception
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Class
