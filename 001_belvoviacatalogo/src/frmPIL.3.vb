' Validates, filters and preloads the input boxes of the model calculation window, and locks the
' boxes whose value the others can supply. limitesForm loads each box's minimum and maximum from
' iModel, some of them keyed by the selected type and flow, and fichaRevisada calls it first, then
' rejects the first nonzero box out of range. Each valid edit reenables every box and reruns
' lockCajas, and fichaRevisada needs at least one box left disabled. FILTRO and FiltroSi add
' conditions to the grid's RowFilter one by one. lanzame fills the combos and boxes from a given
' row, then recalculates; with Option Compare Text, comparisons made with = ignore case.
Option Compare Text

Imports ZenlaTo.Difusores.PIL
Imports ZenlaTo
Imports ZenlaTo.Difusores
Imports ZenlaTo.DifusoresComun
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Excepcion

Partial Public Class frmPIL
    Inherits belvovia.controles.frmBaseA

#Region "Ventana"

    Private Sub fichaRevisada()
        Try
            ' Limits are reloaded before any check, so the bounds always match the type and flow
            ' combos as they stand now.
            limitesForm()
            'Limites 
            If Not txtVZU.Text = 0 AndAlso Not txtVZU.LimitesMira Then
                ' A box holding zero counts as not entered and skips the range check; the first
                ' box found out of range takes the focus and its message ends with that box's
                ' limit text.
                txtVZU.Focus()
                Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
            End If
            If Not txtLWA.Text = 0 AndAlso Not txtLWA.LimitesMira Then
                txtLWA.Focus()
                Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
            End If
            If Not txtAPT.Text = 0 AndAlso Not txtAPT.LimitesMira Then
                txtAPT.Focus()
                Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
            End If

            If Not txtX.Text = 0 AndAlso Not txtX.LimitesMira Then
                txtX.Focus()
                Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
            End If
            If Not txtVMAX.Text = 0 AndAlso Not txtVMAX.LimitesMira Then
                txtVMAX.Focus()
                Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
            End If
            If Not txtATK.Text = 0 AndAlso Not txtATK.LimitesMira Then
                txtATK.Focus()
                Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
            End If
            If Not txtXKR.Text = 0 AndAlso Not txtXKR.LimitesMira Then
                txtXKR.Focus()
                Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
            End If
            If Not txtI.Text = 0 AndAlso Not txtI.LimitesMira Then
                txtI.Focus()
                Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
            End If
            If Not txtTV.Text = 0 AndAlso Not txtTV.LimitesMira Then
                txtTV.Focus()
                Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
            End If

            ' All nine boxes at zero means nothing was entered, so message 5210 is raised with the
            ' focus on Vzu.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And
               txtX.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And
               txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' The same message is raised when lockCajas left no box disabled, that is when no box
            ' can be obtained from the values given.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))

        Catch ex As clsError
            ' clsError goes out as it is; any other exception is stored in the shared objError, so
            ' the caller only ever receives clsError.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub limitesForm()
        Try
            ' The key joins the type with "-G" for flow G, e.g. type PIL and flow G give "PIL-G",
            ' flow N gives "PIL"; only Vzu, Δpt and Xkr limits use it, the rest are fixed pairs
            ' with the minimum at index 0 and the maximum at index 1.
            Dim cUSAL As String = cmbTipo.SelectedValue & If(cmbCaudal.SelectedValue = "G", "-G", "")

            'Limites 
            txtVZU.limiteMinimo = iModel.VZULimPIL(cUSAL)(0)
            txtVZU.limiteMaximo = iModel.VZULimPIL(cUSAL)(1)

            txtLWA.limiteMinimo = iModel.LwaLim(0)
            txtLWA.limiteMaximo = iModel.LwaLim(1)

            txtAPT.limiteMinimo = iModel.AptLimPIL(cUSAL)(0)
            txtAPT.limiteMaximo = iModel.AptLimPIL(cUSAL)(1)

            txtX.limiteMinimo = iModel.XLim(0)
            txtX.limiteMaximo = iModel.XLim(1)

            txtVMAX.limiteMinimo = iModel.VmaxLim(0)
            txtVMAX.limiteMaximo = iModel.VmaxLim(1)

            txtATK.limiteMinimo = iModel.AtkLim(0)
            txtATK.limiteMaximo = iModel.AtkLim(1)

            txtXKR.limiteMinimo = iModel.XkrLimPIL(cUSAL)(0)
            txtXKR.limiteMaximo = iModel.XkrLimPIL(cUSAL)(1)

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

    Sub miAlmacen()
        ' With Proyecto at 0 the store opens as an MDI child, and an open store for product PIL is
        ' brought back and restored instead of opening a second one.
        If Proyecto = 0 Then
            '---Si el almacen esta entre los MDIchilren lo saco
            For Each frmChild As Form In MdiParent.MdiChildren
                If TypeOf frmChild Is frmAlmDif AndAlso CType(frmChild, frmAlmDif).miProducto = "PIL" Then
                    Dim cAlm As frmAlmDif = frmChild
                    cAlm.Show()
                    cAlm.Focus()
                    cAlm.WindowState = FormWindowState.Normal
                    Exit Sub
                End If
            Next

            Dim asp = almacenPIL.getAlmacen
            Dim cAlmacen As New frmAlmDif(asp, "PIL")
            cAlmacen.MdiParent = Me.ParentForm
            cAlmacen.Show()
            cAlmacen.Focus()
        Else
            ' Otherwise the store is shown modally with the extra argument 9 and disposed once it
            ' closes.
            Dim asp = almacenPIL.getAlmacen
            Dim cAlmacen As New frmAlmDif(asp, "PIL", 9)
            cAlmacen.ShowDialog()
            cAlmacen.Focus()
            cAlmacen.Dispose()
        End If
    End Sub

#End Region 'Ventana

#Region "Filtros"

    Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")

        Try
            ' An empty Valor clears both the filter and its caption; any other value is joined
            ' with AND, so filters add up until cleared, e.g. "TIPO='PIL'" then "NW=200" gives
            ' "TIPO='PIL' AND NW=200".
            If Valor = "" Then
                msjFiltro.Text = CType("", String)
                dtModels.DefaultView.RowFilter = CType("", String)
            Else
                If dtModels.DefaultView.RowFilter <> "" Then Valor = " AND " & Valor
                dtModels.DefaultView.RowFilter &= Valor
                msjFiltro.Text &= Texto
            End If

            ' The row count is refreshed after both clearing and adding.
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    Private Sub FiltroSi()
        Try
            ' An empty view has no current cell to filter on.
            If dtModels.DefaultView.Count < 1 Then Exit Sub

            Dim miFiltro As String = ""
            Dim miFiltroTexto As String = ""
            Dim campo As String = ""

            Dim c = dgModels.CurrentCell
            campo = c.DataGridView.Columns(c.ColumnIndex).Name
            Dim campoTexto As String = c.DataGridView.Columns(c.ColumnIndex).HeaderText

            ' Only columns named in misFiltros are used, and a column already filtered is skipped;
            ' " AND " is put before the filter and the column so that the first condition is found
            ' too.
            If Array.Exists(misFiltros, Function(x) x = campo) AndAlso
                Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & campo & "=") Then
                ' Text values are quoted with inner single quotes doubled; other values use the
                ' invariant culture so that, e.g., 1.5 is written with a point whatever the user's
                ' locale.
                If c.ValueType.Name = "String" Then
                    miFiltro = String.Format("{0}='{1}'", campo, Replace(Convert.ToString(c.Value), "'", "''"))
                Else
                    miFiltro = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", campo, c.Value)
                End If

                ' The caption uses the header text, and its trailing space keeps successive
                ' captions apart.
                miFiltroTexto = String.Format("{0}={1} ", campoTexto, c.Value)
            End If


            If miFiltro <> "" Then FILTRO(miFiltro, miFiltroTexto)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region

#Region "Códigos"

    Sub lanzame(ByVal l As DataRow)
        Try
            ' The row is applied only when this window was opened from frmProyecto. Any error
            ' while loading is shown to the user.
            If llamado.Name = "frmProyecto" Then
                ' Project rows carry the combo values in xTipo, xCaudal, xEjecucion and xAire;
                ' catalog rows only have TIPO, so e.g. TIPO "PIL-R-G" with a nonempty S gives flow
                ' "G" and execution "RS".
                If l.Table.Columns.Contains("xTipo") Then

                    '---layout proyecto
                    miNW = l("NW").ToString
                    _SK = l("SK_CODIGO").ToString
                    _SKTexto = l("SK_TEXTO").ToString
                    cmbTipo.SelectedValue = l("xTipo")
                    cmbCaudal.SelectedValue = l("xCaudal")
                    cmbEjecucion.SelectedValue = l("xEjecucion")
                    cmbAire.SelectedValue = l("xAire")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                Else
                    Dim cEjecucion As String = If(l("TIPO").ToString.Contains("-R"), "R", "Q") &
                                               If(Not String.IsNullOrEmpty(l("S").ToString), "S", "N")

                    cmbTipo.SelectedValue = "PIL"
                    cmbCaudal.SelectedValue = If(l("TIPO").ToString.Contains("-G"), "G", "N")
                    cmbEjecucion.SelectedValue = cEjecucion

                    miNW = l("NW").ToString
                    cmbAire.SelectedValue = l("AIRE")
                    cmbCompuerta.SelectedValue = l("COMPUERTA")
                End If

                ' Only enabled boxes are filled, since setting a combo may have disabled some;
                ' whole values pass through CInt and decimals through CDbl.
                If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
                If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
                If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
                If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
                If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
                If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
                If txtXKR.Enabled Then txtXKR.Text = Format(CDbl(l("XKR").ToString), "#0.0")
                If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
                If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

                ' Project rows keep their stored code; catalog rows get it rebuilt by codigoOn
                ' from the combos just set.
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If

                ' The new code flag is cleared before Calcula runs on the loaded values.
                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)

        End Try
    End Sub

#End Region

#Region "Metodos"
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) _
        Handles txtAPT.TextChanged, txtATK.TextChanged, txtI.TextChanged, txtLWA.TextChanged, txtVMAX.TextChanged,
                txtTV.TextChanged, txtX.TextChanged, txtXKR.TextChanged, txtVZU.TextChanged
        ' Partial input that is not numeric changes nothing; otherwise every box is reenabled
        ' first so that lockCajas can work out the locks again from scratch, letting a box locked
        ' before become editable once a value it depended on is cleared.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    Sub lockCajas()

        Try
            ' Each entry names a box and a comma-separated list of the boxes that can supply it.
            For Each c As objCuadroFn In cuadros
                Dim cFn As List(Of String) = New List(Of String)(c.FUNCION.Split(","))
                Dim CajaTxt As mCaja = FormCtrlByName("txt" & c.CUADRO)
                ' Only an empty, enabled box can be locked.
                If CajaTxt.valorNumerico = 0 And CajaTxt.Enabled Then
                    Dim vkk = True

                    For Each fn As String In cFn
                        Dim CajaTxtFn As mCaja = FormCtrlByName("txt" & fn)
                        ' The box is locked only when each of its source boxes holds a value or is
                        ' itself disabled.
                        vkk = vkk And (CajaTxtFn.valorNumerico <> 0 Or Not CajaTxtFn.Enabled)

                    Next

                    If vkk Then
                        CajaTxt.Enabled = False
                        ' The scan restarts after each lock because a newly disabled box can
                        ' complete another entry's list; each level disables one more enabled box,
                        ' so the recursion ends.
                        lockCajas()
                    End If
                End If


            Next


        Catch ex As Exception
            ' Errors, such as a name in cuadros with no matching box, are shown and stop the scan.
            MsgBox(ex.Message)
        End Try
    End Sub

    Sub chargeTxtList()

        ' Only direct children of pnCalculo whose names start with "txt" are taken; a second call
        ' adds the same boxes again.
        For Each c As Control In Me.pnCalculo.Controls
            If TypeOf c Is mCaja AndAlso c.Name.StartsWith("txt") Then allTxt.Add(c)
        Next

    End Sub

    Sub unlockAll(cajas As List(Of mCaja))
        For Each c As mCaja In cajas
            c.Enabled = True
        Next
    End Sub

    Function isLockAny(cajas As List(Of mCaja)) As Boolean

        For Each c As mCaja In cajas
            If Not c.Enabled Then Return True
        Next

        Return False
    End Function

    Function codigoOn() As String

        Try

            ' The code is the four combo values followed by seven fixed segments, eleven parts
            ' joined by dashes; Nothing is returned if building it fails.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}-{9}-{10}",
                                 cmbTipo.SelectedValue,
                                 cmbCaudal.SelectedValue,
                                 cmbEjecucion.SelectedValue,
                                 cmbAire.SelectedValue,
                                 "000",
                                 "SB",
                                 "9010",
                                 "000",
                                 "VM",
                                 "B0",
                                 "R0"
                                 )
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try

            ' The row is edited in a modal frmPILcode; a dialog closed with estado False makes the
            ' function return False, and Using disposes the dialog in either case.
            Using cNW As New frmPILcode(l)
                cNW.ShowDialog()

                If Not cNW.estado Then Throw New Exception
            End Using
        Catch ex As Exception
            Return False
        End Try

        Return True
    End Function

#End Region

End Class
