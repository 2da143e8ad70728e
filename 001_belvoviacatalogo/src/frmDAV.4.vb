' Manages a DAV selection form: it opens the DAV stock window, narrows the model grid by the
' clicked cell's value, loads a saved row into the calculation boxes, keeps dependent numeric
' boxes locked, and builds a default product code. A loaded row flows through lanzame into the
' boxes. Each box edit runs unlockAll and then lockCajas, which read the shared lists cuadros and
' allTxt. Calcula runs once all values are in. Option Compare Text makes VB string comparisons
' with = and <> case-insensitive, including the "DAV" product check and the misFiltros lookup.
Option Compare Text

Imports ZenlaTo.DifusoresComun
Imports belvovia.controles
Imports BELVOVIA.PIM.API.Models
Imports BELVOVIA.PIM.API.Client

Partial Public Class frmDAV
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Each entry pairs a box suffix CUADRO with a comma-separated FUNCION list of box suffixes.
    ''' lockCajas puts "txt" in front of both to find the controls.
    ''' </summary>
    Protected cuadros As List(Of objCuadroFn)
    ''' <summary>
    ''' Filled by chargeTxtList; unlockAll re-enables exactly these boxes, so a box missing from
    ''' this list is never unlocked.
    ''' </summary>
    Protected allTxt As List(Of mCaja)
    Private Proyecto As Integer

    Public Sub miAlmacen()
        ' Zero selects the MDI path, where one DAV stock window is reused. Any other value opens a
        ' fresh modal window in project mode.
        If Proyecto = 0 Then
            ' Needs Me.MdiParent to be set. A frmAlmDif whose miProducto matches "DAV" is restored
            ' and focused, and no new window is built.
            For Each frm As System.Windows.Forms.Form In Me.MdiParent.MdiChildren()
                If TypeOf frm Is frmAlmDif Then
                    Dim almForm As frmAlmDif = CType(frm, frmAlmDif)
                    If CType(almForm, frmAlmDif).miProducto = "DAV" Then
                        almForm.Show()
                        almForm.Focus()
                        almForm.WindowState = FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim dt As DataTable = almacenDAV.getAlmacen
            Dim f As New frmAlmDif(dt, "DAV", tipoForm.Normal)
            f.MdiParent = Me.ParentForm()
            f.Show()
            f.Focus()
        Else
            Dim dt As DataTable = almacenDAV.getAlmacen
            Dim f As New frmAlmDif(dt, "DAV", tipoForm.Proyecto)
            ' ShowDialog blocks until the window closes. Forms shown modally are not disposed on
            ' close, hence the explicit Dispose.
            f.ShowDialog()
            f.Focus()
            f.Dispose()
        End If
    End Sub
    Public Sub FILTRO(Optional ByVal Valor As String = "", Optional ByVal Texto As String = "")
        Try

            ' An empty Valor clears both the label and the whole filter, ignoring Texto.
            If Valor = "" Then
                msjFiltro.Text = ""
                dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text += Texto

                ' Clauses accumulate. For example, "TIPO='A'" followed by "NW=5" gives "TIPO='A'
                ' AND NW=5", and the label text is appended the same way.
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter += Valor
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", superFrm.textosTB), dtModels.DefaultView.Count)

        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim Valor As String = ""
            Dim Texto As String = ""
            Dim celdaActual As DataGridViewCell = dgModels.CurrentCell
            Dim ByName As String = celdaActual.DataGridView.Columns(celdaActual.ColumnIndex).Name
            Dim ByFilter As String = celdaActual.DataGridView.Columns(celdaActual.ColumnIndex).HeaderText
            ' Only columns whose names appear in misFiltros can be filtered by clicking.
            If Array.Exists(misFiltros, Function(x) x = ByName) Then
                ' Prefixing " AND " lets the first clause match too. With filter "NW=5" and column
                ' NW, " AND NW=5" contains " AND NW=", so a column already filtered is skipped.
                ' String.Contains is case-sensitive despite Option Compare Text.
                If (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & ByName & "=") Then Exit Sub
                If celdaActual.ValueType.Name = "String" Then
                    ' Quotes are doubled for the filter expression, so O'Neil becomes 'O''Neil'.
                    Valor = String.Format("{0}='{1}'", ByName, Convert.ToString(celdaActual.Value).Replace("'", "''"))
                Else
                    ' Invariant culture keeps the decimal point, so 1,5 under a comma culture is
                    ' written as 1.5, which DataView expressions require.
                    Valor = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", ByName, celdaActual.Value)
                End If
                Texto = String.Format("{0}={1} ", ByFilter, celdaActual.Value)
            End If
            If Valor <> "" Then
                FILTRO(Valor, Texto)
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Rows are loaded only when llamado is the form named frmProyecto.
            If Not llamado.Name = "frmProyecto" Then Exit Sub
            miNW = CInt(l("NW").ToString)
            cmbTipo.SelectedValue = l("xTipo")
            cmbEjecucion.SelectedValue = l("xEjecucion")
            cmbAire.SelectedValue = l("xAire")
            cmbCompuerta.SelectedValue = l("COMPUERTA")
            cmbTemperatura.SelectedValue = l("TEMPERATURA")
            ' Each Text assignment fires txt_TextChanged, which rebuilds the locks. A box disabled
            ' by an earlier assignment is skipped here and keeps its old text.
            If txtVZU.Enabled Then txtVZU.Text = Format(CInt(l("VZU").ToString), "#,##0")
            If txtLWA.Enabled Then txtLWA.Text = Format(CInt(l("LWA").ToString), "#0")
            If txtAPT.Enabled Then txtAPT.Text = Format(CInt(l("APT").ToString), "#0")
            If txtX.Enabled Then txtX.Text = Format(CDbl(l("X").ToString), "#0.00")
            If txtVMAX.Enabled Then txtVMAX.Text = Format(CDbl(l("VMAX").ToString), "#0.00")
            If txtATK.Enabled Then txtATK.Text = Format(CDbl(l("ATOK").ToString), "#0.0")
            If txtATH.Enabled Then txtATH.Text = Format(CDbl(l("ATOH").ToString), "#0.0")
            If txtYH.Enabled Then txtYH.Text = Format(CDbl(l("YH").ToString), "#0.0")
            If txtEH.Enabled Then txtEH.Text = Format(CDbl(l("EH").ToString), "#0.0")
            If txtXa.Enabled Then txtXa.Text = Format(CDbl(l("XA").ToString), "#0.0")
            If txtI.Enabled Then txtI.Text = Format(CDbl(l("I").ToString), "#0.0")
            If txtTV.Enabled Then txtTV.Text = Format(CDbl(l("TV").ToString), "#0.00")

            ' A row that carries CODIGO keeps its saved CODIGO.
            If l.Table.Columns.Contains("CODIGO") Then
                ' A row without a CODIGO column gets the default code built from the three combos.
                miNwCode = CStr(l("CODIGO"))
            Else
                miNwCode = codigoOn()
            End If
            _nwCode = False
            Me.BringToFront()
            ' Calcula runs after every box is filled, so it sees the full loaded set.
            Calcula()
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    Private Sub txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles _
    txtTV.TextChanged, txtI.TextChanged, txtXa.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged,
    txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged, txtVZU.TextChanged, txtYH.TextChanged,
    txtATH.TextChanged, txtEH.TextChanged
        ' Every numeric edit unlocks all boxes and rebuilds the locks from scratch, so changing or
        ' zeroing a value frees the boxes it had fixed. Other non-numeric text leaves the current
        ' locks unchanged.
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

#Region "Validaciones"

    Public Sub lockCajas()
        Try
            Dim lstLocker As List(Of String)
            Dim actualTxt As mCaja
            Dim canLock As Boolean
            For Each txt As objCuadroFn In cuadros
                lstLocker = New List(Of String)(txt.FUNCION.Split(","c))
                actualTxt = FormCtrlByName("txt" & txt.CUADRO)

                ' Example: for CUADRO "X" with FUNCION "VZU,APT", a zero, enabled txtX with txtVZU
                ' at 300 and txtAPT disabled gets disabled. A single enabled zero dependency
                ' prevents the lock.
                If actualTxt.valorNumerico = 0 And actualTxt.Enabled Then
                    canLock = True
                    For Each itLock As String In lstLocker
                        Dim lock As mCaja = FormCtrlByName("txt" & itLock)
                        canLock = canLock And (lock.valorNumerico <> 0 Or Not lock.Enabled)
                    Next
                    If canLock Then
                        actualTxt.Enabled = False
                        ' Disabling a box can satisfy other entries, so the scan restarts. Each
                        ' nested call follows one more disabled box, which bounds the depth.
                        lockCajas()
                    End If

                End If
            Next
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub chargeTxtList()
        For Each ctrl As Control In pnCalculo.Controls
            ' Only direct children of pnCalculo are collected. Calling this again appends
            ' duplicates.
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                allTxt.Add(ctrl)
            End If
        Next
    End Sub

    Public Sub unlockAll(ByVal cajas As List(Of mCaja))
        For Each caja As mCaja In cajas
            caja.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True on the first disabled box; an empty list gives False.
    ''' </summary>
    Public Function isLockAny(ByVal cajas As List(Of mCaja)) As Boolean
        For Each caja As mCaja In cajas
            If Not caja.Enabled Then Return True
        Next
        Return False
    End Function

#End Region


#Region "CODE"

    Public Function codigoOn() As String
        Try
            ' Three combo values followed by fixed segments, for example
            ' "T-E-A-000-SB-9010-000-VM-B0". A combo with nothing selected leaves its segment
            ' empty.
            Return String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}-{7}-{8}", cmbTipo.SelectedValue, cmbEjecucion.SelectedValue, cmbAire.SelectedValue, "000", "SB", "9010", "000", "VM", "B0")
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns False if the code window fails to open or closes with estado False. Using disposes
    ''' the window in both cases.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional ByVal nwcode As Boolean = True) As Boolean
        Try
            Using w As New frmDAVcode(l)
                w.ShowDialog()
                If Not w.estado Then Throw New Exception
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function

#End Region

End Class
