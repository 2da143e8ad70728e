' Checks nine numeric input boxes against limits from IModel, locks boxes as others are filled,
' filters the models grid, and fills the form from a row sent by a form named frmProyecto. Editing
' any box runs txt_TextChanged, which unlocks every box in allTxt and lets lockCajas lock them
' again, so allTxt must first be filled by chargeTxtList for the lock checks in fichaRevisada to
' see anything. FILTRO and FiltroSi share dtModels.DefaultView.RowFilter, adding one AND clause at
' a time, while msjFiltro and msjTotal show that filter and its row count. Option Compare Text
' makes the = string comparisons here ignore case.
Option Compare Text

Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports belvovia.ImpresionClass
Imports belvovia.controles
Imports belvovia.datos.Excepcion
Imports belvovia.datos

Partial Public Class frmCDD
    Inherits belvovia.controles.frmBaseA

#Region "ALLVAR"

#End Region
#Region "CALCULOS"
    ''' <summary>
    ''' Sets the limits with limitesForm first, then range-checks each box; the first failing box
    ''' gets focus and the exception names it and carries its limiteText. It then rejects the case
    ''' where all nine values are zero, and then the case where no box is locked, both with the 5210
    ''' text. Empty or non-numeric text makes CDbl throw, which reaches the general catch.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            'VALOR
            If CDbl(txtVZU.Text) <> 0 Then
                If txtVZU.LimitesMira(0, 0, False) = False Then
                    txtVZU.Focus()
                    ' Focus is set before throwing, so the failing box has focus when the error
                    ' leaves this method.
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If
            If CDbl(txtLWA.Text) <> 0 Then
                If txtLWA.LimitesMira(0, 0, False) = False Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If
            If CDbl(txtAPT.Text) <> 0 Then
                If txtAPT.LimitesMira(0, 0, False) = False Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If
            If CDbl(txtX.Text) <> 0 Then
                If txtX.LimitesMira(0, 0, False) = False Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If
            If CDbl(txtVMAX.Text) <> 0 Then
                If txtVMAX.LimitesMira(0, 0, False) = False Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If
            If CDbl(txtATK.Text) <> 0 Then
                If txtATK.LimitesMira(0, 0, False) = False Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If
            If CDbl(txtXKR.Text) <> 0 Then
                If txtXKR.LimitesMira(0, 0, False) = False Then
                    txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
                End If
            End If
            If CDbl(txtI.Text) <> 0 Then
                If txtI.LimitesMira(0, 0, False) = False Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If
            If CDbl(txtTV.Text) <> 0 Then
                If txtTV.LimitesMira(0, 0, False) = False Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", superFrm.textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If
            Dim nodatos As Boolean = False
            ' And, not AndAlso, converts every box even after a nonzero one is found, so any of
            ' them can still throw here.
            nodatos = CDbl(txtVZU.Text) = 0 And CDbl(txtAPT.Text) = 0 And CDbl(txtLWA.Text) = 0 And CDbl(txtX.Text) = 0 And
                CDbl(txtVMAX.Text) = 0 And CDbl(txtATK.Text) = 0 And CDbl(txtXKR.Text) = 0 And CDbl(txtI.Text) = 0 And CDbl(txtTV.Text) = 0
            If nodatos Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
            ' lockCajas disables an empty box only once every box in its FUNCION list is filled or
            ' locked, so a form with no disabled box fails here.
            Dim hayhueco As Boolean = isLockAny(allTxt)
            If Not hayhueco Then
                Throw New Exception(SacaError("5210", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch exG As Exception
            objError.Excepcion = exG
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Copies index 0 of each IModel limit pair as the minimum and index 1 as the maximum onto the
    ''' matching box; fichaRevisada calls it before its checks.
    ''' </summary>
    Private Sub limitesForm()
        Try
            txtVZU.limiteMinimo = IModel.VZULim(0)
            txtVZU.limiteMaximo = IModel.VZULim(1)
            txtLWA.limiteMinimo = IModel.LwaLim(0)
            txtLWA.limiteMaximo = IModel.LwaLim(1)
            txtAPT.limiteMinimo = IModel.AptLim(0)
            txtAPT.limiteMaximo = IModel.AptLim(1)
            txtX.limiteMinimo = IModel.XLim(0)
            txtX.limiteMaximo = IModel.XLim(1)
            txtVMAX.limiteMinimo = IModel.VmaxLim(0)
            txtVMAX.limiteMaximo = IModel.VmaxLim(1)
            txtATK.limiteMinimo = IModel.AtkLim(0)
            txtATK.limiteMaximo = IModel.AtkLim(1)
            txtXKR.limiteMinimo = IModel.XkrLim(0)
            txtXKR.limiteMaximo = IModel.XkrLim(1)
            txtI.limiteMinimo = IModel.ILim(0)
            txtI.limiteMaximo = IModel.ILim(1)
            txtTV.limiteMinimo = IModel.TvLim(0)
            txtTV.limiteMaximo = IModel.TvLim(1)
        Catch ex As clsError
            Throw ex
        Catch exG As Exception
            objError.Excepcion = exG
            Throw objError
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' With Proyecto equal to 0, one non-modal MDI window per product is kept: an open frmAlmDif
    ''' whose miProducto is "CDD" is shown, focused and restored instead of opening another.
    ''' Otherwise a new frmAlmDif in tipoForm.Proyecto mode is shown modally.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each frmR As Form In Me.MdiParent.MdiChildren
                If TypeOf frmR Is frmAlmDif AndAlso CType(frmR, frmAlmDif).miProducto = "CDD" Then
                    With CType(frmR, frmAlmDif)
                        .Show()
                        .Focus()
                        .WindowState = FormWindowState.Normal
                    End With
                    Exit Sub
                End If
            Next
            ' The table is read from almacenCDD only when no such window is open yet.
            Dim almacen As DataTable = almacenCDD.getAlmacen
            With New frmAlmDif(almacen, "CDD", tipoForm.Normal)
                .MdiParent = Me.ParentForm
                .Show()
                .Focus()
            End With
        Else
            Dim almacen As DataTable = almacenCDD.getAlmacen
            With New frmAlmDif(almacen, "CDD", tipoForm.Proyecto)
                .ShowDialog()
                .Focus()
                ' A form closed after ShowDialog is hidden, not disposed, so it is released here.
                .Dispose()
            End With
        End If

    End Sub
#Region "FILTRO"
    ''' <summary>
    ''' With no Valor, clears the label and the row filter. Otherwise Valor is appended, joined by "
    ''' AND " when a filter exists, and Texto is appended to msjFiltro, so filters accumulate: "A=1"
    ''' plus "B='x'" gives "A=1 AND B='x'". msjTotal then shows the 5203 text and the rows left in
    ''' the view.
    ''' </summary>
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Turns the grid's current cell into a filter clause for FILTRO; nothing happens when the view
    ''' has no rows.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then
                Exit Sub
            End If
            Dim miFiltro As String = ""
            Dim Texto As String = ""
            Dim miC As DataGridViewCell = dgModels.CurrentCell
            Dim miCell As String = miC.DataGridView.Columns(miC.ColumnIndex).Name
            Dim miCellText As String = miC.DataGridView.Columns(miC.ColumnIndex).HeaderText
            ' Only columns listed in misFiltros and without a clause in the filter yet are used.
            ' Because of Option Compare Text, the name match ignores case.
            If Array.Exists(misFiltros, Function(x As String) (x = miCell)) AndAlso Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & miCell & "=") Then
                ' String values are quoted with single quotes doubled, so a value containing an
                ' apostrophe stays one literal; other types use the invariant culture, so 2.5
                ' keeps its point in any locale.
                If miC.ValueType.Name = "String" Then
                    miFiltro = String.Format("{0}='{1}'", miCell, Convert.ToString(miC.Value).Replace("'", "''"))
                Else
                    miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", miCell, miC.Value)
                End If
                ' Texto is built from the header text and the raw value for the label only; the
                ' trailing space keeps successive entries apart.
                Texto = String.Format("{0}={1} ", miCellText, miC.Value)
            End If
            If miFiltro <> "" Then
                FILTRO(miFiltro, Texto)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' Acts only when llamado is named frmProyecto: fills combos and enabled boxes from the row,
    ''' keeps CODIGO as miNwCode when the column exists or else builds one with codigoOn, clears
    ''' _nwCode and runs Calcula. Any error, such as a missing column, goes to msgError, and fields
    ''' set before it keep their new values.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            If llamado.Name = "frmProyecto" Then
                miNW = (CType(l("NW").ToString, Integer))
                cmbTipo.SelectedValue = l("xTipo")
                cmbTaladros.SelectedValue = l("xTaladros")
                cmbEjecucion.SelectedValue = l("xEjecucion")
                cmbAire.SelectedValue = l("xAire")

                cmbCompuerta.SelectedValue = l("COMPUERTA").ToString
                ' Setting Text raises txt_TextChanged, which can lock later boxes before their
                ' line runs, so a box locked by earlier values is skipped. CType to Integer
                ' rounds, so a VZU of 1234.6 shows as 1,235.
                If txtVZU.Enabled() Then txtVZU.Text = Format(CType(l("VZU").ToString, Integer), "#,##0")
                If txtLWA.Enabled() Then txtLWA.Text = Format(CType(l("LWA").ToString, Integer), "#0")
                If txtAPT.Enabled() Then txtAPT.Text = Format(CType(l("APT").ToString, Integer), "#0")
                If txtX.Enabled() Then txtX.Text = Format(CType(l("X").ToString, Double), "#0.00")
                If txtVMAX.Enabled() Then txtVMAX.Text = Format(CType(l("VMAX").ToString, Double), "#0.00")
                If txtATK.Enabled() Then txtATK.Text = Format(CType(l("ATOK").ToString, Double), "#0.0")
                If txtXKR.Enabled() Then txtXKR.Text = Format(CType(l("XKR").ToString, Double), "#0.0")
                If txtI.Enabled() Then txtI.Text = Format(CType(l("I").ToString, Double), "#0.0")
                If txtTV.Enabled() Then txtTV.Text = Format(CType(l("TV").ToString, Double), "#0.00")
                If l.Table.Columns.Contains("CODIGO") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                Me.BringToFront()
                Call Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged
        ' Non-numeric text, such as a half-typed value, leaves the locks as they are.
        ' Otherwise all boxes are unlocked before being locked again, so locks from earlier values
        ' do not stay.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            Call unlockAll(allTxt)
            Call lockCajas()
        End If
    End Sub
    ''' <summary>
    ''' For each Cuadros entry, the box "txt" &amp; CUADRO is disabled when it is zero and enabled
    ''' and each box named in its comma-separated FUNCION list is nonzero or disabled. Example:
    ''' CUADRO "X", FUNCION "VZU,I", VZU 10, I 2, X 0 locks txtX. Each lock restarts the scan, since
    ''' a new lock can let another entry qualify; recursion stops because every call locks a box and
    ''' none is re-enabled here. A name with no matching box ends in a MsgBox error.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each miC As objCuadroFn In Cuadros
                Dim miL As New List(Of String)(miC.FUNCION.Split(","))
                Dim txt As mCaja = FormCtrlByName("txt" & miC.CUADRO)
                If txt.valorNumerico = 0 And txt.Enabled = True Then
                    Dim esteBlanco As Boolean = True
                    For Each x As String In miL
                        Dim txt2 As mCaja = FormCtrlByName("txt" & x)
                        ' One listed box that is zero and enabled makes esteBlanco False for the
                        ' whole entry.
                        esteBlanco = esteBlanco And (txt2.valorNumerico <> 0 Or txt2.Enabled = False)
                    Next
                    If esteBlanco = True Then
                        txt.Enabled = False
                        Call lockCajas()
                    End If
                End If
            Next
        Catch E As Exception
            MsgBox(E.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Adds each mCaja in pnCalculo whose name starts with "txt" to allTxt; a second call adds them
    ''' again. unlockAll and isLockAny only see boxes gathered here.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each obj As Control In pnCalculo.Controls
            If TypeOf obj Is mCaja AndAlso obj.Name.StartsWith("txt") Then
                allTxt.Add(obj)
            End If
        Next
    End Sub
    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each x As Control In cajas
            x.Enabled = True
        Next
    End Sub
    ''' <summary>
    ''' Returns True at the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each elem As Control In cajas
            If elem.Enabled = False Then Return True
        Next
        Return False
    End Function
    ''' <summary>
    ''' Joins the five combo selections and the fixed parts "600", "SB", "9010", "MB" with hyphens;
    ''' a combo with no selection gives an empty part. cmbCaudal is not set by lanzame, so its
    ''' current selection is used. Any error returns Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", cmbTipo.SelectedValue, cmbCaudal.SelectedValue,
             cmbTaladros.SelectedValue, cmbEjecucion.SelectedValue, cmbAire.SelectedValue, "600", "SB", "9010", "MB")
        Catch ex As Exception
            Return Nothing
        End Try

    End Function
    ''' <summary>
    ''' Shows frmCDDcode modally with the row; a False estado after closing throws, and the catch
    ''' turns that, like any other error, into False, so True means the dialog ended with estado
    ''' set.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using miform As New frmCDDcode(l)

                miform.ShowDialog()
                If Not miform.estado Then Throw New Exception
            End Using

            Return True
        Catch ex As Exception
            Return False
        End Try

    End Function
End Class
