' Validates, locks and fills the numeric input boxes of a calculation form for the "PA" product,
' and filters the grid of stored models. Before a record is accepted, the limits for each box are
' loaded from iModel, nonzero values are range-checked, and the code requires both a nonzero entry
' and at least one disabled box. Editing a box re-enables every box, and lockCajas then disables
' empty boxes whose related boxes are already filled or disabled. Other members open the
' stored-items window, build row filters from the current grid cell and load a selected row back
' into the boxes before calling Calcula. With Option Compare Text, string = and <> comparisons
' (such as "PA" and "frmProyecto") ignore case.
Option Compare Text
Imports GalvaVia.REJILLAS
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmPA

    Inherits controles.frmBaseA

    ''' <summary>
    ''' Runs limitesForm first so that each LimitesMira check uses the current model's limits. A
    ''' failing box gets focus and raises message 5201 followed by the field label and its
    ''' limiteText. Any non-clsError exception is stored in objError, and objError is what gets
    ''' thrown.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' The text is compared numerically against 0, and a zero value counts as not entered,
            ' so its range check is skipped.
            If txtVk.Text <> 0 AndAlso Not txtVk.LimitesMira(0, 0, False) Then
                txtVk.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vk {vbNewLine}{vbNewLine}{txtVk.limiteText}")
            End If

            If txtVZU.Text <> 0 AndAlso Not txtVZU.LimitesMira(0, 0, False) Then
                txtVZU.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vzu {vbNewLine}{vbNewLine}{txtVZU.limiteText}")
            End If
            If txtLWA.Text <> 0 AndAlso Not txtLWA.LimitesMira(0, 0, False) Then
                txtLWA.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Lwa {vbNewLine}{vbNewLine}{txtLWA.limiteText}")
            End If
            If txtAPT.Text <> 0 AndAlso Not txtAPT.LimitesMira(0, 0, False) Then
                txtAPT.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δpt (ZU) {vbNewLine}{vbNewLine}{txtAPT.limiteText}")
            End If
            If txtX.Text <> 0 AndAlso Not txtX.LimitesMira(0, 0, False) Then
                txtX.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} x {vbNewLine}{vbNewLine}{txtX.limiteText}")
            End If
            If txtY.Text <> 0 AndAlso Not txtY.LimitesMira(0, 0, False) Then
                txtY.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} y {vbNewLine}{vbNewLine}{txtY.limiteText}")
            End If
            If txtVMAX.Text <> 0 AndAlso Not txtVMAX.LimitesMira(0, 0, False) Then
                txtVMAX.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Vmax {vbNewLine}{vbNewLine}{txtVMAX.limiteText}")
            End If
            If txtATK.Text <> 0 AndAlso Not txtATK.LimitesMira(0, 0, False) Then
                txtATK.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δtk {vbNewLine}{vbNewLine}{txtATK.limiteText}")
            End If
            If txtXKR.Text <> 0 AndAlso Not txtXKR.LimitesMira(0, 0, False) Then
                txtXKR.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Xkr {vbNewLine}{vbNewLine}{txtXKR.limiteText}")
            End If
            If txtATH.Text <> 0 AndAlso Not txtATH.LimitesMira(0, 0, False) Then
                txtATH.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Δth {vbNewLine}{vbNewLine}{txtATH.limiteText}")
            End If
            If txtYH.Text <> 0 AndAlso Not txtYH.LimitesMira(0, 0, False) Then
                txtYH.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Yh {vbNewLine}{vbNewLine}{txtYH.limiteText}")
            End If
            If txtI.Text <> 0 AndAlso Not txtI.LimitesMira(0, 0, False) Then
                txtI.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} I {vbNewLine}{vbNewLine}{txtI.limiteText}")
            End If
            If txtTV.Text <> 0 AndAlso Not txtTV.LimitesMira(0, 0, False) Then
                txtTV.Focus()
                Throw New Exception($"{SacaError("5201", textosTB)} Tv {vbNewLine}{vbNewLine}{txtTV.limiteText}")
            End If
            ' Vk is left out of this test. If all twelve other boxes are zero, message 5210 is
            ' raised with focus on VZU. Because And does not short-circuit, every box is read.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtY.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception($"{SacaError("5210", textosTB)}")
            End If
            ' At least one box in allTxt must be disabled, which happens only once lockCajas has
            ' found enough filled values to disable a box.
            If Not isLockAny(allTxt) Then
                Throw New Exception($"{SacaError("5210", textosTB)}")
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Each iModel limit is a pair where index 0 becomes the minimum and index 1 becomes the
    ''' maximum.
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


        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
#Region "Almacen"

    ''' <summary>
    ''' When Proyecto is 0, an existing MDI child frmAlmacenRejillas for "PA" is reused. Otherwise a
    ''' new MDI child is created, so only one such window exists per product. For any other Proyecto
    ''' value, a modal copy opened with mode 9 is shown instead.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each frmAlmacen As Form In MdiParent.MdiChildren
                If TypeOf frmAlmacen Is frmAlmacenRejillas Then
                    If CType(frmAlmacen, frmAlmacenRejillas).miProducto = "PA" Then
                        With CType(frmAlmacen, frmAlmacenRejillas)
                            .Show()
                            .Focus()
                            ' Setting Normal restores the window if the user had minimized it.
                            .WindowState = FormWindowState.Normal
                        End With
                        Return
                    End If
                End If
            Next
            Dim dt As DataTable = almacenPA.getAlmacen
            With New frmAlmacenRejillas(dt, "PA", 0)
                .MdiParent = ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim dtdtAlmacen As DataTable = almacenPA.getAlmacen
            With New frmAlmacenRejillas(dtdtAlmacen, "PA", 9)
                ' ShowDialog blocks until the user closes the window, so the Focus and Dispose
                ' lines run only after the dialog has closed.
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub
#End Region
#Region "Filtros"

    ''' <summary>
    ''' An empty Valor clears both the filter and its message. Otherwise the new clause is appended
    ''' with " And ". For example, "xTipo='A'" followed by "xLamas=10" becomes "xTipo='A' And
    ''' xLamas=10". The total label then shows message 5203 with the count of visible rows.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                ' " And " is added only when a filter already exists, so the first clause is
                ' stored bare. The duplicate check in FiltroSi relies on this with its StartsWith
                ' test.
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " And " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If
            msjTotal.Text = $"{SacaError("5203", textosTB)}:{dtModels.DefaultView.Count}"
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    Private Sub FiltroSi()
        Try
            ' An empty view has no current cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim strFiltro As String = ""
            Dim Mensa As String = ""
            Dim miCelda As DataGridViewCell = dgModels.CurrentCell

            'Columna donde aplicar el filtro
            Dim MiColumna As String = miCelda.DataGridView.Columns(miCelda.ColumnIndex).Name
            Dim MiColumnaTexto As String = miCelda.DataGridView.Columns(miCelda.ColumnIndex).HeaderText

            ' Only columns listed in misFiltros can be filtered, and only once each. The check
            ' looks for the column's clause (name followed by =) in the current filter text.
            If Array.Exists(misFiltros, Function(x) x = MiColumna) AndAlso
                Not (dtModels.DefaultView.RowFilter.StartsWith(MiColumna & "=") OrElse dtModels.DefaultView.RowFilter.Contains(" And " & MiColumna & "=")) Then
                ' String values are quoted with single quotes doubled, so O'Neil becomes
                ' 'O''Neil'. Other values use the invariant culture, so 2.5 stays "2.5" even on a
                ' comma-decimal system.
                If miCelda.ValueType.Name = "String" Then
                    strFiltro = $"{MiColumna}='{Convert.ToString(miCelda.Value).Replace("'", "''")}'"
                Else
                    strFiltro = $"{MiColumna}={Convert.ToString(miCelda.Value, System.Globalization.CultureInfo.InvariantCulture)}"
                End If
                ' The message uses the column header and the raw value. The trailing space
                ' separates successive messages when they are appended.
                Mensa = $"{MiColumnaTexto}={miCelda.Value} "
            End If
            If strFiltro = "" Then Exit Sub
            FILTRO(strFiltro, Mensa)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub


#End Region

    ''' <summary>
    ''' The method only acts when the caller is named frmProyecto. A row that has an xTipo column is
    ''' treated as a full record: it sets dimensions, AK fields and every combo, and it supplies its
    ''' own CODIGO. Any other row fills only the boxes, and the code is then rebuilt from the combos
    ''' with codigoOn.
    ''' </summary>
    Public Sub lanzame(l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                If l.Table.Columns.Contains("xTipo") Then
                    miH = l("H").ToString
                    miL = l("L").ToString
                    _AK = l("AK_CODIGO").ToString
                    _AKTexto = l("AK_TEXTO").ToString
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbPerfil.SelectedValue = l("xPerfil")
                    cmbLamas.SelectedValue = l("xLamas")
                    cmbAire.SelectedValue = l("AIRE")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")

                End If
                ' Each box is written only if it is enabled (Vk only if visible), so disabled
                ' boxes keep their text. Writing any box wired to txt_TextChanged unlocks all
                ' boxes and reruns lockCajas before the next assignment.
                If txtVk.Visible Then txtVk.Text =
                Format(CDbl(l("vk").ToString), "#0.0")
                'Caudal Nominal
                If txtVZU.Enabled Then txtVZU.Text =
                Format(CInt(l("VZU").ToString), "#,##0")
                'Potencia Sonora
                If txtLWA.Enabled Then txtLWA.Text =
                Format(CInt(l("LWA").ToString), "#0")
                'Incremento de Presion Nominal
                If txtAPT.Enabled Then txtAPT.Text =
                Format(CInt(l("APT").ToString), "#0")
                'X
                If txtX.Enabled Then txtX.Text =
                Format(CDbl(l("X").ToString), "#0.00")
                'Y
                If txtY.Enabled Then txtY.Text =
                Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text =
                Format(CDbl(l("VMAX").ToString), "#0.00")
                'Salto Termico
                If txtATK.Enabled Then txtATK.Text =
                Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text =
                Format(CDbl(l("XKR").ToString), "#0.0")
                'Salto Termico
                If txtATH.Enabled Then txtATH.Text =
                Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text =
                Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text =
                Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text =
                Format(CDbl(l("TV").ToString), "#0.00")
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                ' Clearing _nwCode marks the loaded code as coming from the row or the combos, not
                ' as newly requested. Calcula then runs with the boxes filled.
                _nwCode = False

                BringToFront()
                Calcula()
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#Region "Cajas Control"
    ''' <summary>
    ''' Non-numeric text is ignored, so partial input leaves the lock state unchanged. Vk is not
    ''' wired here.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged,
                                                            txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtY.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' For each entry in Cuadros, the box named "txt" plus CUADRO is disabled if it is zero and
    ''' enabled, and every box named in its comma-separated FUNCION list is nonzero or already
    ''' disabled. For example, if VZU has FUNCION "APT,LWA", VZU is 0, APT is 200 and LWA is
    ''' disabled, then VZU is disabled.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each cuadro As CuadroFN.DTOs.ObjCuadroFn In Cuadros
                Dim funcionCuadro As New List(Of String)(cuadro.FUNCION.Split(","c))
                Dim CuadroTextBox As mCaja = FormCtrlByName($"txt{cuadro.CUADRO}")

                If CuadroTextBox.valorNumerico = 0 And CuadroTextBox.Enabled Then
                    Dim bloquear As Boolean = True
                    For Each var In funcionCuadro
                        Dim txtNO0 = CType(FormCtrlByName($"txt{var}"), mCaja)
                        bloquear = bloquear And (txtNO0.valorNumerico <> 0 Or txtNO0.Enabled = False)
                    Next
                    If bloquear Then
                        CuadroTextBox.Enabled = False
                        ' The scan restarts after each box is disabled, because that box may now
                        ' satisfy another entry's condition. The recursion ends because every call
                        ' disables one more enabled box.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Only controls directly inside pnCalculo are collected. Calling this twice adds each box
    ''' twice. unlockAll and isLockAny act on whatever allTxt holds.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each ctr As Control In pnCalculo.Controls
            If TypeOf ctr Is mCaja AndAlso ctr.Name.StartsWith("txt") Then allTxt.Add(ctr)
        Next
    End Sub
    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each caja In cajas
            caja.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' An empty list returns False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each caja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' The code is ten hyphen-separated parts: the type, profile and slat values, five fixed parts,
    ''' a suffix chosen from the slat value, and "ER0". String.Contains is an ordinal substring
    ''' test, so "2b" gives KB, "10" gives VS and "05" gives SM. On any exception the result is
    ''' Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return $"{cmbTipo.SelectedValue}-{cmbPerfil.SelectedValue}-{cmbLamas.SelectedValue}-{"13"}-{"00000"}-{"000"}-{"N"}-{"ELOX"}-{If("01,2a,2b,2c".Contains(CStr(cmbLamas.SelectedValue)), "KB", If("10".Contains(CStr(cmbLamas.SelectedValue)), "VS", "SM"))}-{"ER0"}"
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' A modal frmPAcode is shown for the row. The method returns False when the dialog's estado is
    ''' False or any exception occurs, and True otherwise. Using disposes the dialog in both cases.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using f As New frmPAcode(l)
                f.ShowDialog()
                If Not f.estado Then Throw New Exception()
            End Using
        Catch e As Exception
            Return False
        End Try
        Return True
    End Function

#End Region

End Class
