' Part of the frmBSG form that sets value limits on the numeric boxes, opens the BSG store window,
' builds grid filters, loads a project row and locks boxes. Numeric boxes are filled from a
' project row by lanzame, which then runs Calcula. Editing a numeric box unlocks every box in
' allTxt and rebuilds the locks through lockCajas, so chargeTxtList must fill allTxt before that.
' Option Compare Text makes the `=` string tests here case-insensitive, such as the `miProducto =
' "BSG"` match and the misFiltros lookup.
Option Compare Text

Imports System.Linq
Imports GalvaVia
Imports GalvaVia.REJILLAS

Partial Public Class frmBSG
    Inherits controles.frmBaseA


#Region "__AUXILIARES__"
    ''' <summary>
    ''' Copies each range from iModel into its box, with index 0 as the minimum and index 1 as the
    ''' maximum. Any exception is swallowed, so limits set before a failure stay and the rest keep
    ''' their old values.
    ''' </summary>
    Private Sub limitesForm()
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


        Catch ex As Exception
        End Try
    End Sub
    Public Sub miAlmacen()
        Try
            ' With Proyecto at 0 the store is an MDI child. An open BSG store window is restored
            ' and focused instead of opening a second one.
            If Me.Proyecto = 0 Then
                Dim hijos() As Form
                hijos = Me.MdiParent.MdiChildren
                For Each hijo In hijos
                    If TypeOf hijo Is frmAlmacenRejillas Then
                        Dim miP As frmAlmacenRejillas
                        miP = hijo
                        If miP.miProducto = "BSG" Then
                            miP.Show()
                            miP.Focus()
                            miP.WindowState = FormWindowState.Normal
                            Exit Sub
                        End If
                    End If
                Next

                Dim dt As DataTable

                dt = almacenBSG.getAlmacen

                ' A new window only opens when no sibling frmAlmacenRejillas has miProducto "BSG".
                Dim almacen As New frmAlmacenRejillas(dt, "BSG", 0)
                almacen.MdiParent = Me.ParentForm
                almacen.Show()
                almacen.Focus()

            Else
                Dim dt As DataTable
                dt = almacenBSG.getAlmacen
                ' With a nonzero Proyecto the store opens modally with 9 as its last argument, and
                ' it is disposed once closed.
                Dim almacenP As New frmAlmacenRejillas(dt, "BSG", 9)
                almacenP.ShowDialog()
                almacenP.Focus()
                almacenP.Dispose()
            End If


        Catch ex As Exception
            ' Puts the exception into objError and rethrows it, so callers get objError and not
            ' ex.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            ' An empty Valor resets everything: the label text and the whole RowFilter are
            ' cleared.
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto

                ' Clauses add up. With RowFilter "A='x'" and Valor "B=2", the filter becomes
                ' "A='x' And B=2" and the label gets Texto appended.
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " And " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
            End If
            ' The total uses the count after filtering, with the label text looked up by
            ' SacaError("5203", textosTB).
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub FiltroSi()
        Try

            Dim miNombre As String


            ' Nothing to filter on when the view is already empty.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Valor As String = ""
            Dim Texto As String = ""

            Dim fila As DataGridViewCell
            fila = dgModels.CurrentCell

            miNombre = fila.DataGridView.Columns(fila.ColumnIndex).Name

            Dim mitexto As String = fila.DataGridView.Columns(fila.ColumnIndex).HeaderText

            ' Only columns named in misFiltros can be filtered on.
            If Array.Exists(misFiltros, Function(x) x = miNombre) Then
                ' Skips a column that already has a clause, either at the start of the filter or
                ' after " And ", written with "=" or " IS NULL". This stops the same column being
                ' added twice.
                If Not System.Text.RegularExpressions.Regex.IsMatch(dtModels.DefaultView.RowFilter, "(^| And )" & System.Text.RegularExpressions.Regex.Escape(miNombre) & "( IS NULL|=)") Then
                    If fila.ValueType.Name = "String" Then
                        ' String values are quoted and embedded quotes doubled, so O'Neil becomes
                        ' Name='O''Neil'.
                        Valor = String.Format("{0}='{1}'", miNombre, Convert.ToString(fila.Value).Replace("'", "''"))
                    ElseIf IsDBNull(fila.Value) OrElse fila.Value Is Nothing Then
                        Valor = String.Format("{0} IS NULL", miNombre)
                    Else
                        ' Invariant culture keeps the decimal point, so 1.5 is written as "1.5"
                        ' whatever the user's locale.
                        Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miNombre, fila.Value)
                    End If

                    ' The label shows the column header and raw value, while the filter uses the
                    ' column name.
                    Texto = String.Format("{0}={1} ", mitexto, fila.Value)
                End If
            End If

            If Valor <> "" Then
                Me.FILTRO(Valor, Texto)
            End If


        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "__CALCULOS__"
    Public Sub lanzame(l As DataRow)
        Try
            ' Rows only load when the caller is the project form.
            If llamado.Name = "frmProyecto" Then
                ' A row with an xTipo column is a full project row, so the combos and the H, L and
                ' AK fields are restored from it. For LAMAS, "44" maps to L044, "84" maps to L084
                ' and anything else to L000.
                If l.Table.Columns.Contains("xTipo") Then
                    miH = l("H").ToString
                    miL = l("L").ToString
                    _AK = l("AK_CODIGO").ToString
                    _AKTexto = l("AK_TEXTO").ToString
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbEjecucion.SelectedValue = l("xEjecucion")
                    cmbMaterial.SelectedValue = l("xMaterial")
                    cmbAire.SelectedValue = l("AIRE")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                    cmbSSK.SelectedValue = l("xCompuerta")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbVena.SelectedValue = If(l("LAMAS") = "44", "L044", If(l("LAMAS") = "84", "L084", "L000"))

                End If
                ' Values go only into enabled boxes (txtVk checks Visible), so locked boxes keep
                ' their state. Each handled box's Text assignment fires txt_TextChanged, which
                ' rebuilds the locks.
                If txtVk.Visible Then txtVk.Text = Format(CDbl(l("vk").ToString), "#0.0")
                ' "#,##0" adds group separators, so 12345 shows as 12,345 with the current
                ' culture's separator.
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


                ' Project rows keep their stored CODIGO. Other rows get a code built from the
                ' current combos.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")

                Else
                    miNwCode = codigoOn()
                End If
                ' The code is marked as not new before the recalculation runs.
                Me._nwCode = False

                Me.BringToFront()
                Me.Calcula()
            End If

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtXKR.TextChanged,
                                                                    txtVZU.TextChanged, txtX.TextChanged,
                                                                    txtVMAX.TextChanged, txtYH.TextChanged, txtATK.TextChanged,
                                                                    txtY.TextChanged, txtI.TextChanged,
                                                                    txtLWA.TextChanged, txtAPT.TextChanged,
                                                                    txtATH.TextChanged, txtTV.TextChanged

        ' Locks are rebuilt from scratch on each numeric entry so they match the current values.
        ' Non-numeric text other than an empty box leaves the current locks as they are.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            Me.unlockAll(allTxt)
            Me.lockCajas()
        End If
    End Sub
    Public Sub lockCajas()
        Try
            ' Each FUNCION is a comma list of box suffixes that a Cuadro depends on.
            For Each cuadr In Cuadros
                Dim val As New List(Of String)(cuadr.FUNCION.Split(","c))
                Dim caja As controles.mCaja = FormCtrlByName("txt" & cuadr.CUADRO)
                ' A zero, enabled box is disabled when every box in its list is nonzero or already
                ' disabled. Example: for Cuadro X with FUNCION "VZU,Y", txtX at 0, txtVZU at 500
                ' and txtY disabled, txtX is disabled.
                If caja.valorNumerico = 0 And caja.Enabled Then
                    Dim doslocks As Boolean = True
                    For Each Va In val
                        Dim cajaV As controles.mCaja = FormCtrlByName("txt" & Va)
                        doslocks = doslocks And (cajaV.valorNumerico <> 0 Or Not cajaV.Enabled)
                    Next
                    If doslocks Then
                        caja.Enabled = False
                        ' Disabling one box can satisfy another box's condition, so the scan
                        ' restarts from the top until no box changes.
                        Me.lockCajas()
                    End If
                End If

            Next
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#End Region

#Region "__MIAUXILIAR__"
    Public Sub chargeTxtList()
        ' Only direct children of pnCalculo are scanned. The list is appended to without clearing.
        For Each ctrl As Control In Me.pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja Then
                If ctrl.Name.StartsWith("txt") Then
                    allTxt.Add(ctrl)
                End If
            End If
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of controles.mCaja))
        For Each caj In cajas
            caj.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns True as soon as one box is disabled, and False for an empty list.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
        For Each caj As controles.mCaja In cajas
            If Not caj.Enabled Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds an eight-part hyphenated code with fixed "0000", "000" and "ER0" parts. The finish
    ''' part is "9010" for material SB and "ELOX" otherwise. Example: T1, E, SB and K give
    ''' "T1-E-0000-000-SB-9010-K-ER0".
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}",
                                 cmbTipo.SelectedValue,
                                 cmbEjecucion.SelectedValue,
                                 "0000",
                                 "000",
                                 cmbMaterial.SelectedValue,
                                 If(cmbMaterial.SelectedValue.Equals("SB"), "9010", "ELOX"),
                                 cmbSSK.SelectedValue,
                                 "ER0")

        Catch
            ' Returns Nothing on any failure, for example when no material is selected and Equals
            ' is called on Nothing.
            Return Nothing
        End Try
    End Function
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            ' The dialog edits the row modally, and Using disposes it even when the throw below
            ' runs.
            Using d As New frmBSGcode(l)
                d.ShowDialog()
                ' A dialog ending with estado False is treated as a failure. That failure, like
                ' any other exception here, makes the function return False.
                If Not d.estado Then
                    Throw New Exception
                End If
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
#End Region

End Class
