' The form checks and loads the inputs of a panel of numeric boxes, keeps locked the boxes that
' can be derived from the others, and filters a grid of models. limitesForm copies each box's
' bounds from iModel, and then fichaRevisada checks every nonzero box against them and requires at
' least one locked box. lockCajas and unlockAll rebuild the locks from the cuadros dependency list
' whenever a box gets numeric or empty text. allTxt, filled by chargeTxtList, is the list that
' both the unlock step and the lock check walk. FILTRO and FiltroSi grow dtModels' RowFilter one
' clause at a time, and lanzame loads a project row before calling Calcula. Option Compare Text
' makes every string `=` below case-insensitive, though String.Contains stays case-sensitive.
Option Compare Text

Imports System.Drawing.Printing
Imports ZenlaTo
Imports belvovia.catalogo.reportes
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion
Imports belvovia.datos.reportes
Imports SLdlIM
Imports dtosComun = ZenlaTo.DIfusoresComun

Partial Public Class frmWDA
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Picks how miAlmacen opens the store form: zero gives a non-modal MDI child, and any other
    ''' value gives a modal dialog.
    ''' </summary>
    Dim Proyecto As Integer
    ''' <summary>
    ''' Column names that FiltroSi may turn into filter clauses, matched case-insensitively through
    ''' Option Compare Text.
    ''' </summary>
    Dim misFiltros() As String

    ''' <summary>
    ''' Every failure leaves this method as objError, because the plain Exceptions thrown inside the
    ''' Try are caught by the second Catch and wrapped there. Empty or non-numeric text also ends up
    ''' there, since CDbl throws on it.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            ' This must run first so that each LimitesMira call compares against the current
            ' model's bounds rather than stale ones.
            limitesForm()
            If CDbl(txtVZU.Text) <> 0 Then
                If Not (txtVZU.LimitesMira(0, 0, False)) Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtVZU.limiteText))
                End If
            End If
            If CDbl(txtLWA.Text) <> 0 Then
                If Not (txtLWA.LimitesMira(0, 0, False)) Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtLWA.limiteText))
                End If
            End If
            If CDbl(txtAPT.Text) <> 0 Then
                If Not (txtAPT.LimitesMira(0, 0, False)) Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtAPT.limiteText))
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If Not (txtX.LimitesMira(0, 0, False)) Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtX.limiteText))
                End If
            End If
            If CDbl(txtY.Text) <> 0 Then
                If Not (txtY.LimitesMira(0, 0, False)) Then
                    txtY.Focus()
                    Throw New Exception(String.Format("{0} y {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtY.limiteText))
                End If
            End If
            If CDbl(txtVMAX.Text) <> 0 Then
                If Not (txtVMAX.LimitesMira(0, 0, False)) Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtVMAX.limiteText))
                End If
            End If
            If CDbl(txtATK.Text) <> 0 Then
                If Not (txtATK.LimitesMira(0, 0, False)) Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtATK.limiteText))
                End If
            End If
            If CDbl(txtATH.Text) <> 0 Then
                If Not (txtATH.LimitesMira(0, 0, False)) Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtATH.limiteText))
                End If
            End If
            If CDbl(txtYH.Text) <> 0 Then
                If Not (txtYH.LimitesMira(0, 0, False)) Then
                    txtYH.Focus()
                    Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtYH.limiteText))
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If Not (txtI.LimitesMira(0, 0, False)) Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtI.limiteText))
                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If Not (txtTV.LimitesMira(0, 0, False)) Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", superFrm.textosTB), vbNewLine & vbNewLine, txtTV.limiteText))
                End If
            End If
            ' Uses `And`, not `AndAlso`, so every box is converted even once one is nonzero.
            If CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And CDbl(txtY.Text) = 0 And CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtATH.Text) = 0 And CDbl(txtYH.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
            ' A box is locked only when lockCajas found it derivable, so this rejects input from
            ' which no other value follows. If allTxt was never filled, this check always fails.
            If Not (isLockAny(allTxt)) Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
            'lanza error usuario
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
            'lanza error desarrollo
        End Try
    End Sub
    ''' <summary>
    ''' Index 0 of each iModel array is taken as the lower bound and index 1 as the upper.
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
            txtY.limiteMinimo = iModel.YLim(0)
            txtY.limiteMaximo = iModel.YLim(1)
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
        Catch cError As clsError
            Throw cError
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Public Sub miAlmacen()
        ' Reuses an open store window for "WDA" instead of opening a second one, restoring it if
        ' minimised.
        If Proyecto = 0 Then
            For Each frm As Form In Me.MdiParent.MdiChildren
                If TypeOf (frm) Is frmAlmDif Then
                    If (CType(frm, frmAlmDif).miProducto = "WDA") Then
                        With CType(frm, frmAlmDif)
                            .Show()
                            .Focus()
                            .WindowState = FormWindowState.Normal
                        End With
                        Exit Sub
                    End If
                End If
            Next
            ' This is reached only when no matching child was found. The new window is attached to
            ' Me.ParentForm.
            With New frmAlmDif(almacenWDA.getAlmacen, "WDA", 0)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            ' The modal copy is disposed once it closes, so each call builds a fresh one.
            With New frmAlmDif(almacenWDA.getAlmacen, "WDA", 9)
                .ShowDialog()
                .Focus()
                .Dispose()
            End With
        End If
    End Sub
    ''' <summary>
    ''' An empty Valor resets both the filter and its message. Otherwise Valor is ANDed onto the
    ''' existing filter, so "TIPO='A'" plus "NW=400" becomes "TIPO='A' AND NW=400".
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " + Valor
                End If
                ' The RowFilter setter throws on a bad expression before msjFiltro is appended, so
                ' the message never shows a clause that was rejected.
                dtModels.DefaultView.RowFilter += Valor
                msjFiltro.Text += Texto
            End If
            ' The count is read after the filter changes, so it shows the rows still visible.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            'Si la celda tiene datos se filtra por la columna 
            'pero si la columna (CELDA) ya la tiene se ignora
            Dim columna As String
            ' With no visible rows there is no current cell worth filtering on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim sale As String = ""
            Dim msj As String = ""
            Dim mencion As String
            With dgModels.CurrentCell
                columna = .DataGridView.Columns(.ColumnIndex).Name
                mencion = .DataGridView.Columns(.ColumnIndex).HeaderText
                ' The Contains test below prefixes the filter with " AND ", so the first clause
                ' matches the same pattern as later ones. A column such as NW then isn't confused
                ' with one ending in NW.
                If Array.Exists(misFiltros, Function(x) x = columna) Then
                    ' The column is skipped if the filter text already has a clause for it (its
                    ' name followed by =).
                    If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & columna & "=") Then
                        ' Quotes in string values are doubled, so O'Neil becomes 'O''Neil'. Other
                        ' values use the invariant culture, so 2.5 is written with a dot even
                        ' under a comma culture, as DataView expressions require.
                        If .ValueType.Name = "String" Then
                            sale = String.Format("{0}='{1}'", columna, Convert.ToString(.Value).Replace("'", "''"))
                        Else
                            sale = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", columna, .Value)
                        End If
                        ' The on-screen text keeps the header caption and the value in the current
                        ' culture.
                        msj = String.Format("{0}={1} ", mencion, .Value)
                    End If
                End If
            End With
            If sale <> "" Then FILTRO(sale, msj)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Rows are loaded only when the caller is frmProyecto and the row has a CODIGO column.
            ' Any exception here is shown to the user; a bad row leaves the form partly filled.
            If llamado.Name = "frmProyecto" Then
                If l.Table.Columns.Contains("CODIGO") Then
                    miNW = CInt(l("NW").ToString)
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbEjecucion.SelectedValue = l("xEjecucion")
                    ' Any NW value other than 400 selects "399".
                    cmbNW.SelectedValue = If(CInt(l("NW")) = 400, "400", "399")
                    cmbDeflector.Text = l("xDeflector")
                    cmbReductora.SelectedValue = l("xReductora")
                    cmbRegulacion.SelectedValue = l("xRegulacion")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                    cmbTemperatura.SelectedValue = l("TEMPERATURA")
                    chkVertical.Checked = If(l("MONTAJE") = "V", True, False)
                Else
                    Exit Sub
                End If
                ' Only enabled boxes are filled, so a box already locked as derived keeps its
                ' state. Format uses the current culture, so 12500 shows as 12,500 or 12.500.
                If txtVZU.Enabled = True Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled = True Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled = True Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled = True Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtY.Enabled = True Then txtY.Text = Format(CDbl(l("Y").ToString), "#0.00")
                If txtVMAX.Enabled = True Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled = True Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtI.Enabled = True Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled = True Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")
                ' A row that also has xTipo supplies its own code. Otherwise the code is rebuilt
                ' from the combos just set.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                ' The flag is cleared before Calcula so that the calculation sees the code
                ' assigned above.
                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLWA.TextChanged, txtVZU.TextChanged, _
        txtX.TextChanged, txtY.TextChanged, txtAPT.TextChanged, txtVMAX.TextChanged, txtATK.TextChanged, txtATH.TextChanged, _
        txtYH.TextChanged, txtI.TextChanged, txtTV.TextChanged


        ' Text neither numeric nor empty leaves the locks. Other text unlocks every box and
        ' rebuilds the locks, so a box derived from older inputs becomes editable again.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If

    End Sub
    ''' <summary>
    ''' Each cuadro names a box (CUADRO) and the boxes it is computed from (FUNCION,
    ''' comma-separated). If box A lists "B,C", then an empty, enabled A is locked once B and C are
    ''' each nonzero or locked.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each eCuadro As DifusoresComun.objCuadroFn In cuadros
                Dim myFun As New List(Of String)(eCuadro.FUNCION.Split(","c))
                Dim iTxt As mCaja = CType(FormCtrlByName("txt" + eCuadro.CUADRO), mCaja)

                If iTxt.valorNumerico = 0 And iTxt.Enabled = True Then
                    Dim lockTodo As Boolean = True
                    For Each cajatxt As String In myFun
                        Dim caja As mCaja = CType(FormCtrlByName("txt" + cajatxt), mCaja)
                        ' A locked dependency counts as known, which lets locks chain from one box
                        ' to the next.
                        lockTodo = lockTodo And (caja.valorNumerico <> 0 Or Not caja.Enabled)
                    Next
                    If lockTodo Then
                        iTxt.Enabled = False
                        ' Restarts the scan, because this new lock may complete another box's
                        ' dependencies. Each call locks one more box, so the depth never exceeds
                        ' the number of cuadros.
                        lockCajas()
                    End If
                End If

            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Only direct children of pnCalculo are taken. Calling this again adds duplicates, which harms
    ''' neither unlockAll nor isLockAny.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each objForm As Control In Me.pnCalculo.Controls
            If TypeOf objForm Is mCaja AndAlso objForm.Name.StartsWith("txt") Then
                allTxt.Add(objForm)
            End If
        Next
    End Sub
    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each txt1 In cajas
            txt1.Enabled = True
        Next
    End Sub
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each txt1 In cajas
            If txt1.Enabled = False Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Builds a 13-part hyphenated code from four combo values and fixed segments. For example,
    ''' tipo T, ejecución E, reductora R and regulación G give
    ''' "T-E-000-S0-9010-DS0-R-B0-BN-G-E000-AA-0000". An unset combo leaves its part empty.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}-{11}-{12}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, "000", "S0", "9010", "DS0", cmbReductora.SelectedValue, "B0", "BN", cmbRegulacion.SelectedValue, "E000", "AA", "0000")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' The thrown Exception is only a way to reach the False return. Using disposes the dialog on
    ''' both paths, and any error while it is built or shown also gives False.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using miCode As New frmWDAcode(l)
                miCode.ShowDialog()
                If Not (miCode.estado) Then Throw New Exception
            End Using
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

End Class
''' <summary>
''' Holds three text values for a filter, all Nothing until set.
''' </summary>
Public Class ParamsFiltroDTO
    Public Property TotalDes() As String
    Public Property VzuVabDes() As String
    Public Property FormName() As String

End Class
