' Handles part of the KGRR form's behaviour. It sets the numeric input ranges, opens the storage
' window for product "KGRR", and builds cumulative row filters over the models grid. It also loads
' a saved row into the form and decides which calculation boxes are disabled. The grid filter is
' kept in dtModels.DefaultView.RowFilter, and the FILTRO, FiltroSi and filter-label code all share
' that text. Box locking relies on allTxt being filled by chargeTxtList first, because
' txt_TextChanged re-enables only the boxes in that list before lockCajas recalculates from
' Cuadros. With Option Compare Text, string comparisons here ignore case.
Option Compare Text

Partial Public Class frmKGRR : Inherits controles.frmBaseA

    'Limites del formulario
    Private Sub limitesForm()
        ' Each model range array holds the minimum at index 0 and the maximum at index 1. A
        ' clsError is rethrown unchanged, and any other exception is wrapped in objError before
        ' being thrown.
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

    Public Sub miAlmacen()
        ' With Proyecto = 0 the window runs as an MDI child, and an open store window for "KGRR"
        ' is reused instead of opening a second one. Any other value opens a modal copy in mode 9,
        ' which is disposed once it closes.
        If Proyecto = 0 Then
            For Each mc As Form In MdiParent.MdiChildren
                If TypeOf mc Is frmAlmacenRejillas AndAlso CType(mc, frmAlmacenRejillas).miProducto = "KGRR" Then
                    Dim mm As frmAlmacenRejillas = CType(mc, frmAlmacenRejillas)
                    mm.Show()
                    mm.Focus()
                    ' Setting Normal after Show restores a window that the user had minimised.
                    mm.WindowState = FormWindowState.Normal
                    Return
                End If
            Next
            Dim dtAlmacen = almacenKGRR.getAlmacen
            Dim frmAlmacen As New frmAlmacenRejillas(dtAlmacen, "KGRR", 0)
            frmAlmacen.MdiParent = ParentForm
            frmAlmacen.Show()
            frmAlmacen.Focus()
        Else
            Dim dtAlmacen = almacenKGRR.getAlmacen
            Dim frmAlmacen As New frmAlmacenRejillas(dtAlmacen, "KGRR", 9)
            frmAlmacen.ShowDialog()
            frmAlmacen.Focus()
            frmAlmacen.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Called with no filter text, it clears both the filter and its label. Otherwise the clause is
    ''' joined to the current filter with " And ", so "H=200" plus "L=300" becomes "H=200 And
    ''' L=300". The total label always shows the number of rows left visible.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " And " + Valor
                dtModels.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub FiltroSi()
        Try
            ' With no visible rows there is no cell to read, so nothing is added.
            If dtModels.DefaultView.Count < 1 Then Return
            Dim oFilt As String = ""
            Dim Txt As String = ""
            Dim miCell = dgModels.CurrentCell
            Dim cpg = miCell.DataGridView.Columns(miCell.ColumnIndex).Name
            Dim cphead = miCell.DataGridView.Columns(miCell.ColumnIndex).HeaderText
            ' Only columns listed in misFiltros are filtered. A column that already has a clause
            ' in the filter text is skipped, so clicking it again adds nothing.
            If Array.Exists(misFiltros, Function(x) x = cpg) AndAlso Not (dtModels.DefaultView.RowFilter.StartsWith(cpg & "=") OrElse dtModels.DefaultView.RowFilter.Contains(" And " & cpg & "=")) Then
                ' String values are quoted and any single quote is doubled, so O'Neil becomes
                ' 'O''Neil'. Other values use the invariant culture, so a value shown as 0,5 is
                ' written as X=0.5 in the filter. The label text uses the column header and the
                ' value as displayed.
                If miCell.ValueType.Name = "String" Then
                    oFilt = String.Format("{0}='{1}'", cpg, Convert.ToString(miCell.Value).Replace("'", "''"))
                Else
                    oFilt = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", cpg, miCell.Value)
                End If
                Txt = String.Format("{0}={1} ", cphead, miCell.Value)
            End If
            If oFilt <> "" Then FILTRO(oFilt, Txt)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#Region "Cuadros en calculos combinados y absolutos"
#End Region

#Region "Generacion De codigo de producto"
#End Region

#Region "Filtros en dgw"
#End Region

    ''' <summary>
    ''' Acts only when the form was opened from frmProyecto. The selectors are set first, and then
    ''' each numeric box is filled only if it is enabled (txtVk only if it is visible), formatted to
    ''' that box's number of decimals.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                miH = l.Item("H").ToString
                miL = l.Item("L").ToString
                _AK = l.Item("AK_CODIGO").ToString
                _AKTexto = l.Item("AK_TEXTO").ToString
                cmbTipo.SelectedValue = l.Item("xTipo")
                cmbLamas.SelectedValue = l.Item("xLamas")
                cmbAire.SelectedValue = l.Item("AIRE")
                cmbCompuerta.SelectedValue = l.Item("COMPUERTA")
                cmbTecho.SelectedValue = l.Item("TECHO")
                cmbTemperatura.SelectedValue = l.Item("TEMPERATURA")
                cmbVena.SelectedValue = l.Item("xVenaAire")
                ' A value that cannot be converted stops the load at that box and shows the
                ' message; the values already assigned stay in place.
                If txtVk.Visible Then txtVk.Text = Format(CDbl(l.Item("vk").ToString), "#0.0")
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l.Item("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l.Item("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l.Item("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l.Item("X").ToString), "#0.00")
                If txtY.Enabled Then txtY.Text = Format(CDbl(l.Item("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l.Item("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l.Item("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l.Item("XKR").ToString), "#0.0")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l.Item("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l.Item("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l.Item("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l.Item("TV").ToString), "#0.00")
                ' When the row's table has an xTipo column, its stored CODIGO is kept. Otherwise a
                ' code is built from the current selectors with codigoOn.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = CStr(l.Item("CODIGO"))
                Else
                    miNwCode = codigoOn()
                End If
                ' The code is marked as not new before Calcula runs on the loaded values.
                _nwCode = False
                BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtYH.TextChanged, txtX.TextChanged, txtVZU.TextChanged, txtVMAX.TextChanged, txtTV.TextChanged, txtLWA.TextChanged, txtI.TextChanged, txtATK.TextChanged, txtATH.TextChanged, txtAPT.TextChanged, txtXKR.TextChanged, txtY.TextChanged
        ' Text that is not numeric and not empty leaves every box as it was.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            ' Every box is re-enabled before the locks are worked out again from the current
            ' values. This way, clearing an input frees any box that was locked because of it.
            ' Other text that is not numeric leaves the locks as they are.
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' A box named "txt" + CUADRO is disabled when it is zero and still enabled, and every box
    ''' listed in its FUNCTION entry is either nonzero or already disabled. For example, with
    ''' FUNCION "Y,VMAX", txtY = 2, txtVMAX disabled and txtX empty, the box txtX is disabled. After
    ''' each lock the routine calls itself, because the newly disabled box can complete another
    ''' rule.
    ''' </summary>
    Sub lockCajas()
        Try
            For Each ck In Cuadros
                Dim misIds As New List(Of String)(ck.FUNCION.Split(","c))
                Dim miCaja As controles.mCaja = FormCtrlByName("txt" + ck.CUADRO)
                If miCaja.valorNumerico = 0 And miCaja.Enabled Then
                    Dim canlock As Boolean = True
                    For Each id In misIds
                        Dim target As controles.mCaja = FormCtrlByName("txt" + id)
                        canlock = canlock And (target.valorNumerico <> 0 Or Not target.Enabled)
                    Next
                    If canlock Then miCaja.Enabled = False : lockCajas()
                End If
            Next
        Catch ex As Exception
            ' Errors are shown in a message box and are not passed on to the caller.
            MsgBox(ex.Message)
        End Try
    End Sub


    ''' <summary>
    ''' Only mCaja controls that sit directly on pnCalculo and whose names start with "txt" are
    ''' collected. Each call adds to the list without clearing it first.
    ''' </summary>
    Sub chargeTxtList()
        For Each c As Control In pnCalculo.Controls
            If TypeOf c Is controles.mCaja AndAlso c.Name.StartsWith("txt") Then allTxt.Add(c)
        Next
    End Sub


    Sub unlockAll(cajas As List(Of controles.mCaja))
        For Each c In cajas
            c.Enabled = True
        Next
    End Sub


    ''' <summary>
    ''' Returns True as soon as one box is found disabled, and False for an empty list.
    ''' </summary>
    Function isLockAny(cajas As List(Of controles.mCaja)) As Boolean
        For Each c In cajas
            If Not c.Enabled Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' The code has eleven parts joined by dashes. Type, slats and air vein come from the
    ''' selectors, and all the other parts are fixed text. If an error occurs, Nothing is returned.
    ''' </summary>
    Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}", cmbTipo.SelectedValue, cmbLamas.SelectedValue, "000", _
                                 "0000", "000", cmbVena.SelectedValue, "SV", "0000", "6U", "GD0", "EM")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens frmKGRRcode as a modal window for the row. The result is True only if the dialog ends
    ''' with estado set. A False estado or any exception during the dialog gives False.
    ''' </summary>
    Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using cdFrm As New frmKGRRcode(l)
                cdFrm.ShowDialog()
                If Not cdFrm.estado Then Throw New Exception()
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function
End Class
