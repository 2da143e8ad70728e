' Part of the frmIGA form that moves model data between data rows and the form's boxes, checks
' edited values against the selected model's limits, and keeps the models grid filtered. Editing a
' box calls lockCajas, which disables any zero box whose value other boxes can supply, and
' fichaRevisada later requires at least one such disabled box. The filter text built by FiltroSi
' and FILTRO lives in dtModels.DefaultView.RowFilter and grows clause by clause until it is
' cleared. allTxt must be filled by chargeTxtList before unlockAll or isLockAny can act on it.
' Option Compare Text makes every string comparison here, such as the form and product names,
' case-insensitive.
Option Compare Text

Imports DifusoresComun = ZenlaTo.DifusoresComun
Imports IIGA = ZenlaTo.Difusores.IIGA
Imports Difusores = ZenlaTo.Difusores
Imports belvovia.controles
Imports belvovia.datos.Excepcion

Partial Public Class frmIGA
    Inherits belvovia.controles.frmBaseA

#Region "FILTROS"
    ''' <summary>
    ''' Fills the read-only result labels from a model row. VZU, LWA and APT always show as whole
    ''' numbers. Each decimal field shows blank when it is zero and is otherwise rounded to one or
    ''' two decimals, so an X of 12.34 shows "12.3". A clsError passes through unchanged, and any
    ''' other exception is wrapped in the shared objError and rethrown.
    ''' </summary>
    Public Sub CARGAFICHA(ByVal Lin As DataRow)
        Try
            rVzu.Text = CInt(Lin("VZU")).ToString("#0")
            rLwa.Text = CInt(Lin("LWA")).ToString("#0")
            rApt.Text = CInt(Lin("APT")).ToString("#0")
            If CDbl(Lin("X")) = 0 Then
                rX.Text = ""
            Else
                rX.Text = CDbl(Lin("X")).ToString("#0.0")
            End If
            If CDbl(Lin("VMAX")) = 0 Then
                rVmax.Text = ""
            Else
                rVmax.Text = CDbl(Lin("VMAX")).ToString("#0.00")
            End If
            If CDbl(Lin("ATOK")) = 0 Then
                rAtk.Text = ""
            Else
                rAtk.Text = CDbl(Lin("ATOK")).ToString("#0.0")
            End If
            If CDbl(Lin("XKR")) = 0 Then
                rXkr.Text = ""
            Else
                rXkr.Text = CDbl(Lin("XKR")).ToString("#0.0")
            End If
            If CDbl(Lin("ATOH")) = 0 Then
                rATH.Text = ""
            Else
                rATH.Text = CDbl(Lin("ATOH")).ToString("#0.0")
            End If
            If CDbl(Lin("YH")) = 0 Then
                rYH.Text = ""
            Else
                rYH.Text = CDbl(Lin("YH")).ToString("#0.0")
            End If
            If CDbl(Lin("I")) = 0 Then
                rI.Text = ""
            Else
                rI.Text = CDbl(Lin("I")).ToString("#0.0")
            End If
            If CDbl(Lin("TV")) = 0 Then
                rTv.Text = ""
            Else
                rTv.Text = CDbl(Lin("TV")).ToString("#0.00")
            End If
        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Loads the file into the HTML viewer only if it exists on disk; otherwise it navigates to an
    ''' empty address so an earlier page is not left showing. Errors are shown to the user rather
    ''' than passed to the caller.
    ''' </summary>
    Private Sub Navegar(ByVal file As String)
        Try
            If System.IO.File.Exists(file) Then
                visorHtml.Navigate(file)
            Else
                visorHtml.Navigate("")
            End If
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador" : objError.Excepcion = ex : msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the boxes in a fixed order, and the first box that fails takes focus and raises the
    ''' 5201 message with its label and limit text. limitesForm runs first so the checks use the
    ''' current model's limits.
    ''' </summary>
    Private Sub fichaRevisada()
        Try
            limitesForm()
            ' The text is converted to a number for this comparison, so a box holding zero is not
            ' checked against its limits.
            If txtVZU.Text <> 0 Then
                If Not txtVZU.LimitesMira(0, 0, False) Then
                    txtVZU.Focus()
                    Throw New Exception(String.Format("{0} Vzu {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVZU.limiteText))
                End If
            End If

            If txtLWA.Text <> 0 Then
                If Not txtLWA.LimitesMira(0, 0, False) Then
                    txtLWA.Focus()
                    Throw New Exception(String.Format("{0} Lwa {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtLWA.limiteText))
                End If
            End If

            If txtAPT.Text <> 0 Then
                If Not txtAPT.LimitesMira(0, 0, False) Then
                    txtAPT.Focus()
                    Throw New Exception(String.Format("{0} Δpt (ZU) {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtAPT.limiteText))
                End If
            End If

            If txtX.Text <> 0 Then
                If Not txtX.LimitesMira(0, 0, False) Then
                    txtX.Focus()
                    Throw New Exception(String.Format("{0} x {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtX.limiteText))
                End If
            End If

            If txtVMAX.Text <> 0 Then
                If Not txtVMAX.LimitesMira(0, 0, False) Then
                    txtVMAX.Focus()
                    Throw New Exception(String.Format("{0} Vmax {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtVMAX.limiteText))
                End If
            End If

            If txtATK.Text <> 0 Then
                If Not txtATK.LimitesMira(0, 0, False) Then
                    txtATK.Focus()
                    Throw New Exception(String.Format("{0} Δtk {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATK.limiteText))
                End If
            End If

            If txtXKR.Text <> 0 Then
                If Not txtXKR.LimitesMira(0, 0, False) Then
                    txtXKR.Focus()
                    Throw New Exception(String.Format("{0} Xkr {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtXKR.limiteText))
                End If
            End If

            If txtATH.Text <> 0 Then
                If Not txtATH.LimitesMira(0, 0, False) Then
                    txtATH.Focus()
                    Throw New Exception(String.Format("{0} Δth {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtATH.limiteText))
                End If
            End If

            If txtYH.Text <> 0 Then
                If Not txtYH.LimitesMira(0, 0, False) Then
                    txtYH.Focus()
                    Throw New Exception(String.Format("{0} Yh {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtYH.limiteText))
                End If
            End If

            If txtI.Text <> 0 Then
                If Not txtI.LimitesMira(0, 0, False) Then
                    txtI.Focus()
                    Throw New Exception(String.Format("{0} I {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtI.limiteText))
                End If
            End If

            If txtTV.Text <> 0 Then
                If Not txtTV.LimitesMira(0, 0, False) Then
                    txtTV.Focus()
                    Throw New Exception(String.Format("{0} Tv {1}{2}", SacaError("5201", textosTB), vbCrLf & vbCrLf, txtTV.limiteText))
                End If
            End If

            ' Even if every box passes its limits, a form with all values at zero is rejected.
            If txtVZU.Text = 0 And txtAPT.Text = 0 And txtLWA.Text = 0 And txtX.Text = 0 And txtVMAX.Text = 0 And txtATK.Text = 0 And txtXKR.Text = 0 And txtATH.Text = 0 And txtYH.Text = 0 And txtI.Text = 0 And txtTV.Text = 0 Then
                txtVZU.Focus()
                Throw New Exception(SacaError("5210", textosTB))
            End If

            ' Passing also needs at least one box disabled by lockCajas, meaning some value is
            ' left for the calculation to supply. Otherwise the same 5210 message is raised.
            If Not isLockAny(allTxt) Then Throw New Exception(SacaError("5210", textosTB))
        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    ''' <summary>
    ''' Copies each limit pair from the model into its box, with index 0 as the minimum and index 1
    ''' as the maximum. Failures follow the same clsError and objError pattern as CARGAFICHA.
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
        Catch ex1 As clsError
            Throw ex1
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' With Proyecto at 0, the store window opens as a non-modal MDI child. An existing IGA store
    ''' window is restored and focused instead of opening a second one. With any other Proyecto
    ''' value, a new store window opens modally with mode 9 and is disposed when it closes.
    ''' </summary>
    Public Sub miAlmacen()
        If Proyecto = 0 Then
            For Each f As Form In Me.MdiParent.MdiChildren
                If TypeOf f Is frmAlmDif Then
                    Dim mifrm As frmAlmDif = f
                    If mifrm.miProducto = "IGA" Then
                        mifrm.Show()
                        mifrm.Focus()
                        mifrm.WindowState = System.Windows.Forms.FormWindowState.Normal
                        Exit Sub
                    End If
                End If
            Next
            Dim miAlm As DataTable
            miAlm = almacenIGA.getAlmacen
            Dim frm As New frmAlmDif(miAlm, "IGA", 0)
            frm.MdiParent = Me.ParentForm
            frm.Show()
            frm.Focus()
        Else
            Dim miAlm As DataTable
            miAlm = almacenIGA.getAlmacen
            Dim frm As New frmAlmDif(miAlm, "IGA", 9)
            frm.ShowDialog()
            frm.Dispose()

        End If
    End Sub

    ''' <summary>
    ''' An empty Valor clears both the filter and its description. Otherwise the clause is appended
    ''' with " AND ", so a filter "AIRE=1" plus "TECHO='X'" becomes "AIRE=1 AND TECHO='X'". The
    ''' total label is refreshed with the visible row count in both cases. A malformed clause is
    ''' reported by msgError and not rethrown.
    ''' </summary>
    Public Sub FILTRO(Optional Valor As String = "", Optional Texto As String = "")
        Try
            If Valor = "" Then
                msjFiltro.Text = "" : dtModels.DefaultView.RowFilter = ""
            Else
                msjFiltro.Text &= Texto
                If dtModels.DefaultView.RowFilter <> "" Then
                    Valor = " AND " & Valor
                End If
                dtModels.DefaultView.RowFilter &= Valor
            End If
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", textosTB), dtModels.DefaultView.Count)
        Catch ex As Exception
            msgError(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Builds a filter clause from the grid's current cell, but only for columns listed in
    ''' misFiltros. An empty view returns at once.
    ''' </summary>
    Private Sub FiltroSi()
        Try
            If dtModels.DefaultView.Count < 1 Then Exit Sub
            Dim miFil As String = "" : Dim miTx As String = ""
            With dgModels.CurrentCell
                Dim bdd As String = .OwningColumn.Name
                Dim bdt As String = .OwningColumn.HeaderText
                ' Prefixing " AND " to the existing filter lets the first clause, which has no
                ' leading AND, be matched the same way as later ones.
                If Array.Exists(misFiltros, Function(x As String) x = bdd) Then
                    ' A column that already has a clause in the filter string is not added again,
                    ' so each column filters at most once.
                    If Not (" AND " & dtModels.DefaultView.RowFilter).Contains(" AND " & bdd & "=") Then
                        ' String values are quoted with inner quotes doubled, so D'X becomes
                        ' AIRE='D''X'. Other values use the invariant culture so a number like 1.5
                        ' is written with a point, whatever the user's locale.
                        If .ValueType.Name = "String" Then
                            miFil = String.Format("{0}='{1}'", bdd, Convert.ToString(.Value).Replace("'", "''"))
                        Else
                            miFil = String.Format(System.Globalization.CultureInfo.InvariantCulture, "{0}={1}", bdd, .Value)
                        End If
                        ' The user-facing description uses the column header instead of the column
                        ' name.
                        miTx = String.Format("{0}={1} ", bdt, .Value)
                    End If
                End If
            End With

            If miFil <> "" Then FILTRO(miFil, miTx)
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Only enabled boxes are overwritten, so boxes locked by lockCajas keep their state. The code
    ''' comes from the row's CODIGO when its table has an xTipo column and is otherwise built by
    ''' codigoOn. Calcula runs last, after every box has been set.
    ''' </summary>
    Public Sub lanzame(ByVal l As DataRow)
        Try
            ' Only a call from frmProyecto loads the row; any error while loading is shown and
            ' the form keeps whatever was set so far.
            If llamado.Name = "frmProyecto" Then
                miNW = CInt(l("NW").ToString())
                cmbModo.SelectedValue = l("TEMPERATURA")
                cmbAire.SelectedValue = l("AIRE")
                cmbTecho.SelectedValue = l("TECHO")
                If txtVZU.Enabled Then
                    txtVZU.Text = Format(CInt(l("VZU").ToString()), "#,##0")
                End If
                If txtLWA.Enabled Then
                    txtLWA.Text = Format(CInt(l("LWA").ToString()), "#0")
                End If
                If txtAPT.Enabled Then
                    txtAPT.Text = Format(CInt(l("APT").ToString()), "#0")
                End If
                If txtX.Enabled Then
                    txtX.Text = Format(CDbl(l("X").ToString()), "#0.00")
                End If
                If txtVMAX.Enabled Then
                    txtVMAX.Text = Format(CDbl(l("VMAX").ToString()), "#0.00")
                End If
                If txtATK.Enabled Then
                    txtATK.Text = Format(CDbl(l("ATOK").ToString()), "#0.0")
                End If
                If txtXKR.Enabled Then
                    txtXKR.Text = Format(CDbl(l("XKR").ToString()), "#0.0")
                End If
                If txtI.Enabled Then
                    txtI.Text = Format(CDbl(l("I").ToString()), "#0.0")
                End If
                If txtTV.Enabled Then
                    txtTV.Text = Format(CDbl(l("TV").ToString()), "#0.00")
                End If
                If l.Table.Columns.Contains("xTipo") Then
                    miNwCode = l("CODIGO")
                Else
                    miNwCode = codigoOn()
                End If
                _nwCode = False
                Me.BringToFront()
                Calcula()
            End If
        Catch ex As Exception
            msgError(ex.Message)
        End Try
    End Sub

#End Region

#Region "textbox"
    ''' <summary>
    ''' Only numeric or empty text recomputes locks; everything is re-enabled first so that
    ''' clearing a value can free boxes locked earlier. Other text leaves the previous lock state.
    ''' </summary>
    Private Sub txt_TextChanged(sender As Object, e As EventArgs) Handles txtVZU.TextChanged, txtTV.TextChanged, txtI.TextChanged, txtXKR.TextChanged, txtATK.TextChanged, txtVMAX.TextChanged, txtX.TextChanged, txtLWA.TextChanged, txtAPT.TextChanged
        If IsNumeric(sender.Text) OrElse sender.Text = "" Then
            unlockAll(allTxt)
            lockCajas()
        End If
    End Sub

    ''' <summary>
    ''' Each entry of cuadros names a box in CUADRO and a comma-separated list of other boxes in
    ''' FUNCION. A zero, enabled box is disabled when every listed box is nonzero or already
    ''' disabled. For example, with CUADRO "X" and FUNCION "VZU,APT", X is disabled when VZU is 500
    ''' and APT is disabled.
    ''' </summary>
    Public Sub lockCajas()
        Try
            For Each cuad In cuadros
                Dim ces As List(Of String) = cuad.FUNCION.Split(",").ToList
                Dim cuadTB As mCaja = FormCtrlByName("txt" & cuad.CUADRO)
                If cuadTB.valorNumerico = 0 And cuadTB.Enabled Then
                    Dim canLimpiar As Boolean = True
                    For Each ce As String In ces
                        Dim ceTB As mCaja = FormCtrlByName("txt" & ce)
                        canLimpiar = canLimpiar And (ceTB.valorNumerico <> 0 Or Not ceTB.Enabled)
                    Next
                    ' Disabling a box can satisfy another entry's condition, so the scan restarts.
                    ' Each pass disables one more enabled box, which bounds the recursion by the
                    ' number of boxes.
                    If canLimpiar Then
                        cuadTB.Enabled = False
                        lockCajas()
                    End If
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Takes only direct children of pnCalculo that are mCaja and named with the "txt" prefix. Each
    ''' call appends to allTxt, so calling it twice lists the boxes twice.
    ''' </summary>
    Public Sub chargeTxtList()
        For Each tbox As Control In pnCalculo.Controls
            If TypeOf tbox Is mCaja AndAlso tbox.Name.StartsWith("txt") Then
                allTxt.Add(tbox)
            End If
        Next
    End Sub

    Public Sub unlockAll(cajas As List(Of mCaja))
        For Each libre As Control In cajas
            libre.Enabled = True
        Next
    End Sub

    ''' <summary>
    ''' Returns True at the first disabled box. An empty list gives False.
    ''' </summary>
    Public Function isLockAny(cajas As List(Of mCaja)) As Boolean
        For Each lockk As Control In cajas
            If Not lockk.Enabled Then
                Return True
            End If
        Next
        Return False
    End Function
#End Region

#Region "Menu"
    ''' <summary>
    ''' Only the air combo's value varies, so a selected value of A2 gives
    ''' "IGA-000-A2-9010-DV1-GD0-E083". With no selection that part is empty. Any exception returns
    ''' Nothing.
    ''' </summary>
    Public Function codigoOn() As String
        Try
            codigoOn = String.Format("{0}-{1}-{2}-{3}-{4}-{5}-{6}", "IGA", "000", cmbAire.SelectedValue, "9010", "DV1", "GD0", "E083")
        Catch ex As Exception
            codigoOn = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Opens the code dialog modally on the row. It returns True only when the dialog ends with
    ''' estado set, and any exception, including a dialog closed without estado, returns False. The
    ''' Using block disposes the dialog on every path.
    ''' </summary>
    Public Function codeRefresh(ByRef l As DataRow, Optional nwcode As Boolean = True) As Boolean
        Try
            Using codeCampos As New frmIGAcode(l)
                codeCampos.ShowDialog()
                If Not codeCampos.estado Then Throw New Exception()
            End Using
        Catch
            Return False
        End Try
        Return True
    End Function


#End Region

End Class
