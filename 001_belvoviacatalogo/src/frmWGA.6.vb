' Drives the WGA model form. It sets input ranges from iModel, opens the WGA store window, filters
' the models grid, and loads a stored row into the selectors and boxes before running Calcula. It
' also builds the model code. The numeric boxes gathered into allTxt by chargeTxtList are
' re-enabled on each numeric edit, and lockCajas then disables some of them according to the
' dependencies in Cuadros. Grid filter state lives in dtModels.DefaultView.RowFilter and
' msjFiltro. Option Compare Text makes the = and Select Case string comparisons below
' case-insensitive.
Option Compare Text

Imports System.Drawing.Text
Imports GalvaVia.REJILLAS
Imports belvovia.controles
Imports belvovia.catalogo.companyInfo


Partial Public Class frmWGA
    Inherits frmBaseA


    ''' <summary>
    ''' Index 0 of each iModel limit array becomes the box minimum and index 1 its maximum. An
    ''' exception at any pair is swallowed, so the boxes after that point keep their previous
    ''' limits.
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

            txtATH.limiteMinimo = iModel.AthLim(0)
            txtATH.limiteMaximo = iModel.AthLim(1)

            txtYH.limiteMinimo = iModel.YhLim(0)
            txtYH.limiteMaximo = iModel.YhLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLim(0)
            txtXKR.limiteMaximo = iModel.XkrLim(1)

            txtI.limiteMinimo = iModel.ILim(0)
            txtI.limiteMaximo = iModel.ILim(1)

            txtTV.limiteMinimo = iModel.TvLim(0)
            txtTV.limiteMaximo = iModel.TvLim(1)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Llamada a Almacen Rejillas
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub miAlmacen()
        Try
            ' With Proyecto = 0 the store is an MDI child that is reused if one for "WGA" is
            ' already open. Otherwise a fresh store is shown modally with mode 9 and disposed once
            ' it closes.
            If Proyecto = 0 Then
                For Each f As Form In MdiParent.MdiChildren
                    ' Existing windows are searched among MdiParent's children, but a new window
                    ' is attached to ParentForm.
                    If TypeOf f Is frmAlmacenRejillas AndAlso CType(f, frmAlmacenRejillas).miProducto = "WGA" Then
                        Dim nForm = CType(f, frmAlmacenRejillas)
                        nForm.Show()
                        nForm.Focus()
                        nForm.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                Next

                Dim frm As New frmAlmacenRejillas(almacenWGA.getAlmacen, "WGA", 0)
                frm.MdiParent = Me.ParentForm
                frm.Show()
                frm.Focus()
            Else
                Dim frm As New frmAlmacenRejillas(almacenWGA.getAlmacen, "WGA", 9)
                frm.ShowDialog()
                frm.Focus()
                frm.Dispose()
            End If
        Catch ex As Exception
            ' Every failure is stored in the shared objError and rethrown as that object, not as
            ' the original exception.
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Filtrado del datagrid, panel para añadir
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try
            ' An empty Valor resets both the row filter and the message. Any other value is
            ' appended to them, joined by " And " when a filter already exists. For example,
            ' "L=600" followed by "H=300" gives "L=600 And H=300".
            If Valor = "" Then
                msjFiltro.Text = ""
                Me.dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " And " & Valor
                End If
                Me.dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If

            ' The label from SacaError("5203", textosTB) is followed by the number of rows that
            ' pass the current filter, recomputed on every call.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), Me.dtModels.DefaultView.Count)
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Filtra el datagrid por el valor de la celda actual.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub FiltroSi()
        Try
            ' An empty view has no meaningful current cell to filter on, so the method returns
            ' without changes.
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim FilterSi As String = ""
            Dim Texto As String = ""
            Dim celda As DataGridViewCell = dgModels.CurrentCell
            Dim columna As String = celda.DataGridView.Columns(celda.ColumnIndex).Name
            Dim msj = celda.DataGridView.Columns(celda.ColumnIndex).HeaderText

            ' Only columns listed in misFiltros are used. A column is skipped when the filter
            ' text already has a clause for it, so each column filters at most once.
            If Array.Exists(misFiltros, Function(x) x = columna) AndAlso Not (dtModels.DefaultView.RowFilter.StartsWith(columna & "=") OrElse dtModels.DefaultView.RowFilter.Contains(" And " & columna & "=")) Then
                ' String values are quoted and inner quotes are doubled for the DataView
                ' expression syntax, so O'B becomes 'O''B'.
                If celda.ValueType.Name = "String" Then
                    FilterSi = String.Format("{0}='{1}'", columna, Convert.ToString(celda.Value).Replace("'", "''"))
                Else
                    ' Invariant culture writes decimals with a dot, for example 1.5 rather than
                    ' 1,5, which is what RowFilter expressions expect.
                    FilterSi = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, celda.Value)
                End If

                ' The message uses the visible header text and the raw value. The trailing space
                ' separates successive entries in msjFiltro.
                Texto = String.Format("{0}={1} ", msj, celda.Value)
            End If

            If FilterSi <> "" Then FILTRO(FilterSi, Texto)

        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Carga los datos para el lanzamiento.
    ''' </summary>
    ''' <param name="l"></param>
    ''' <remarks></remarks>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Rows are loaded only when the form was opened from frmProyecto. For any other caller
            ' the method does nothing.
            If llamado.Name = "frmProyecto" Then
                'cargamos los datos desde proyecto WGA
                If l.Table.Columns.Contains("xTipo") Then
                    'viene: Serie+tipo, toberas, ejecucion, L H

                    cmbTipo.SelectedValue = l("xTipo")
                    cmbEjecucion.SelectedValue = l("xEjecucion")
                    cmbToberas.SelectedValue = l("xConfiguracion")


                    cmbL.SelectedValue = l("L")
                    cmbH.SelectedValue = l("H")
                    cmbVena.SelectedValue = l("MONTAJE")
                    cmbSSK.SelectedValue = l("xCompuerta")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")

                Else
                    'viene: tipo, l, h, montaje, compuerta
                    cmbTipo.SelectedValue = "WGA"
                    ' A TIPO that matches none of these cases leaves cmbEjecucion and cmbToberas
                    ' at their current values.
                    Select Case l("TIPO").ToString
                        Case "WGA"
                            'WGA
                            cmbEjecucion.SelectedValue = "Q"
                            cmbToberas.SelectedValue = "F0"
                        Case "WGA-V"
                            cmbEjecucion.SelectedValue = "Q"
                            cmbToberas.SelectedValue = "V0"
                        Case "WGA-VG-M"
                            'WGA-VG-M
                            cmbEjecucion.SelectedValue = "Q"
                            cmbToberas.SelectedValue = "VG"
                        Case "WGA-R"
                            cmbEjecucion.SelectedValue = "R"
                            cmbToberas.SelectedValue = "F0"
                        Case "WGA-R-V"
                            cmbEjecucion.SelectedValue = "R"
                            cmbToberas.SelectedValue = "V0"
                        Case "WGA-R-VG-M"
                            'WGA-R-VG-M
                            cmbEjecucion.SelectedValue = "R"
                            cmbToberas.SelectedValue = "VG"
                    End Select
                    cmbL.SelectedValue = l("L")
                    cmbH.SelectedValue = l("H")
                    cmbVena.SelectedValue = l("MONTAJE")
                    ' SS when COMPUERTA > 0, otherwise SN. Non-numeric data throws, and the
                    ' Catch stops loading there, leaving later fields unset.
                    cmbSSK.SelectedValue = If(CInt(l("COMPUERTA")) > 0, "SS", "SN")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTecho.SelectedValue = l("TECHO")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                End If


                ' Each box is filled only while it is usable. txtVk is checked with Visible, the
                ' others with Enabled. CInt rounds, so a stored VZU of 1234.6 shows as "1,235". If
                ' a conversion fails, the boxes after it stay unset and Calcula is skipped.
                If txtVk.Visible Then txtVk.Text = Format(CDbl(l("vk").ToString), "#0.0")
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
                If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                ' The stored CODIGO is kept for rows that carry xTipo. Other rows get a code built
                ' from the selections just made.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False

                Me.BringToFront()
                ' Calcula runs last, after every selector and box has been set from the row.
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Non-numeric text, such as partial input, leaves the current locks as they are.
    ''' txtVk is not in this list.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtYH.TextChanged, txtATH.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtY.TextChanged
        ' Unlocking everything first lets lockCajas rebuild the locks from scratch, so a box whose
        ' value became non-zero is freed again.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    Sub lockCajas()
        Try
            ' Each Cuadros entry names a box and, in FUNCION, a comma-separated list of boxes it
            ' depends on. An empty box is disabled when every listed box is either non-zero or
            ' already disabled. For example, with CUADRO "X" and FUNCION "VZU,APT", txtX at 0,
            ' txtVZU at 500 and txtAPT disabled, txtX gets disabled.
            For Each cuadro As CuadroFN.DTOs.ObjCuadroFn In Cuadros
                Dim aFunciones As New List(Of String)(cuadro.FUNCION.Split(","))
                Dim myTxt As mCaja = FormCtrlByName("txt" & cuadro.CUADRO)

                If myTxt.valorNumerico = 0 And myTxt.Enabled Then
                    Dim bloqueo As Boolean = True
                    For Each nombre As String In aFunciones
                        Dim idCaja As mCaja = FormCtrlByName("txt" & nombre)
                        ' And and Or do not short-circuit, so every listed box is looked up even
                        ' after one fails the test.
                        bloqueo = bloqueo And (idCaja.valorNumerico <> 0 Or Not idCaja.Enabled)
                    Next

                    If bloqueo Then
                        myTxt.Enabled = False
                        ' Disabling a box can satisfy the rule for another entry, so the whole
                        ' scan starts again. Each restart follows one more box being disabled,
                        ' which bounds the recursion depth by the number of boxes.
                        lockCajas()
                    End If
                End If
            Next
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Sub chargeTxtList()
        ' Only direct children of pnCalculo are collected. They are appended to allTxt without
        ' clearing it first.
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(ctrl)
            End If
        Next
    End Sub

    Sub unlockAll(cajas As List(Of mCaja))
        For Each cja As mCaja In cajas
            cja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True as soon as one box is disabled. An empty list gives False.
    ''' </summary>
    Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each cja As mCaja In cajas
            If Not cja.Enabled Then Return True
        Next

        Return False
    End Function

    ''' <summary>
    ''' Genera el codigo del modelo a partir de la seleccion actual.
    ''' </summary>
    ''' <returns>String</returns>
    ''' <remarks></remarks>
    Function codigoOn() As String
        Try
            ' Thirteen hyphen-joined parts, six from the selectors and the rest fixed. For
            ' example, WGA, Q, F0, 600, 300 and SN give
            ' "WGA-Q-F0-600-300-N-SB-9010-DW-SM-SN-B0-E000". An unset selector leaves its part
            ' empty.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbToberas.SelectedValue, cmbL.SelectedValue, cmbH.SelectedValue, "N", "SB", "9010", "DW", "SM", cmbSSK.SelectedValue, "B0", "E000")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' GEts / Sets de_NwCode
    '''         Si al poner un nodel en el almacen este no tiene codigo nuevo, la primera vez al calcular nos lo pide en el primer calculo.
    ''' </summary>
    ''' <returns>Boolean</returns>
    ''' <remarks>Se ejecuta por codigo, o por interfaz de almacen.</remarks>
    Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            ' The dialog works on the given row. An estado of False after closing is turned into
            ' an exception, so the function returns False, and the Using block still disposes the
            ' dialog.
            Using frmCD As New frmWGAcode(l)
                frmCD.ShowDialog()
                If Not frmCD.estado Then Throw New Exception
            End Using


        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

End Class
