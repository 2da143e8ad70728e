' Form logic for the "PA" calculation screen. The louvre, air, ceiling, temperature and damper
' combos decide which damper options are offered, which numeric input groups and diagrams are
' shown, and which defaults hidden fields get. Calcula reads every input box into a new
' GalvaVia.REJILLAS.PA model, runs it and binds the returned table to dgModels. The menu then acts
' on the grid's current row: opening its data sheet, saving it as a project line or sending it to
' BIM. Option Compare Text makes the "=" and Select Case string tests below case-insensitive, but
' not String.Contains.
Option Compare Text

Imports BELVOVIA.Calculators.SLDTO
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.datos.Excepcion
Imports BELVOVIA.controles
Imports BELVOVIA.Calculators
Imports BELVOVIA.controles.comun
Imports BELVOVIA.datos

Partial Public Class frmPA
    Inherits belvovia.controles.frmBaseA

#Region " Metodos "

    ''' <summary>
    ''' Builds the damper list: "0" ("--") only when the louvre is not 2b/2c/06/07, "25" only for
    ''' air "Z", and "50" and "100" always. The preselected value is "100" for those louvres and "0"
    ''' otherwise. For example, louvre "06" with air "Z" gives 25, 50 and 100 with 100 selected,
    ''' while louvre "01" with another air value gives 0, 50 and 100 with 0 selected.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim lista As New List(Of comun.cmbItems)
            ' The louvre test is an ordinal, case-sensitive substring search in the
            ' comma-separated text, so "06" matches and "05" does not.
            If Not "2b,2c,06,07".Contains(cmbLamas.SelectedValue) Then lista.Add(New cmbItems("0", "--"))
            If cmbAire.SelectedValue = "Z" Then lista.Add(New cmbItems("25", ""))
            lista.Add(New cmbItems("50", ""))
            lista.Add(New cmbItems("100", ""))
            IniCombo(cmbCompuerta, lista, If("2b,2c,06,07".Contains(cmbLamas.SelectedValue),
                                             "100", "0"))
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Eventos Controles "

    ''' <summary>
    ''' Runs controlSSK before controlAire, which reads the new damper value to decide whether Vk is
    ''' shown.
    ''' </summary>
    Private Sub cmbCompuerta_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbCompuerta.SelectedValueChanged
        Call controlSSK()
        Call controlAire(If(cmbAire.SelectedValue = "Z", True, False))
    End Sub

    ''' <summary>
    ''' A change of ceiling or temperature re-evaluates the input groups and the diagrams together.
    ''' </summary>
    Private Sub cmbTechoTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTecho.SelectedValueChanged, cmbTemperatura.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub

    ''' <summary>
    ''' Each array names the label, unit label, text box and fourth control of one input group for
    ''' saCam. Every group is first passed False, then only the groups the current selection needs
    ''' are passed True, so no group keeps the state of an earlier selection. Air "Z" with "F" and
    ''' "SI" turns on X, Vmax, I, Tv, Atk and Xkr. Air "Z" with a temperature other than "F" and
    ''' ceiling "NO" turns on X, Vmax, I, Tv, Ath, Y and Yh. Any other air value leaves all groups
    ''' off.
    ''' </summary>
    Public Sub checkVar()
        Dim campoX = {"lblX", "lblX_U", "txtX", "rX"}
        Dim campoY = {"lblY", "lblY_U", "txtY", "rY"}
        Dim campoVmax = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim campoAtk = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim campoXkr = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim campoAth = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim campoYh = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim campoI = {"lblI", "txtI", "rI"}
        Dim campoTv = {"lblTv", "txtTv", "rTv"}
        saCam(campoY, False)
        saCam(campoX, False)
        saCam(campoVmax, False)
        saCam(campoAtk, False)
        saCam(campoXkr, False)
        saCam(campoAth, False)
        saCam(campoYh, False)
        saCam(campoI, False)
        saCam(campoTv, False)
        If cmbAire.SelectedValue = "Z" Then
            saCam(campoX, True) ' X
            saCam(campoVmax, True) ' Vmax
            saCam(campoI, True)
            saCam(campoTv, True) ' Tv
            If cmbTemperatura.SelectedValue = "F" Then
                saCam(campoAtk, True) ' Atk
                If cmbTecho.SelectedValue = "NO" Then saCam(campoY, True)
                If cmbTecho.SelectedValue = "SI" Then saCam(campoXkr, True) ' Xkr
            Else
                saCam(campoAth, True) ' Ath
                If cmbTecho.SelectedValue = "NO" Then saCam(campoY, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(campoYh, True)
            End If

        End If

        ' Hidden boxes are set to zero because Calcula converts every one of them with CDbl.
        ' Visible boxes instead rerun txt_TextChanged on the text they already hold. Vmax and Tv
        ' are formatted with two decimals, the rest with one.
        If Not txtX.Visible Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If Not txtY.Visible Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtY, EventArgs.Empty)
        End If
        If Not txtVMAX.Visible Then
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        If Not txtATK.Visible Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        If Not txtXKR.Visible Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
        End If
        If Not txtATH.Visible Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        If Not txtYH.Visible Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
        End If
        If Not txtI.Visible Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        If Not txtTV.Visible Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If
        Call checkPic()
    End Sub

    ''' <summary>
    ''' Starts all four diagrams on their "x" images. With air "Z", the ceiling and temperature pair
    ''' picks which single diagram switches: SI+F uses A, NO+F uses J, SI+C uses B and NO+C uses D.
    ''' Any other temperature value switches none of them.
    ''' </summary>
    Public Sub checkPic()
        picA.Image = DirectCast(rm.GetObject("Ax"), Bitmap)
        picB.Image = DirectCast(rm.GetObject("Bx"), Bitmap)
        picD.Image = DirectCast(rm.GetObject("Dx"), Bitmap)
        picJ.Image = DirectCast(rm.GetObject("Jx"), Bitmap)
        If cmbAire.SelectedValue = "Z" Then
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "F" Then
                picA.Image = DirectCast(rm.GetObject("A"), Bitmap)
            End If
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "F" Then
                picJ.Image = DirectCast(rm.GetObject("J"), Bitmap)
            End If
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "C" Then
                picB.Image = DirectCast(rm.GetObject("B"), Bitmap)
            End If
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "C" Then
                picD.Image = DirectCast(rm.GetObject("D"), Bitmap)
            End If
        Else
            picA.Image = DirectCast(rm.GetObject("Ax"), Bitmap)
            picB.Image = DirectCast(rm.GetObject("Bx"), Bitmap)
            picD.Image = DirectCast(rm.GetObject("Dx"), Bitmap)
            picJ.Image = DirectCast(rm.GetObject("Jx"), Bitmap)
        End If
    End Sub

    ''' <summary>
    ''' For supply ("Vzu") the ceiling and temperature combos are enabled. Otherwise the label reads
    ''' "Vab", the ceiling is forced to "NO" and both combos are locked.
    ''' </summary>
    Public Sub controlAire(zu As Boolean)
        If zu Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"
            cmbTecho.SelectedValue = "NO"
        End If
        cmbTecho.Enabled = zu
        cmbTemperatura.Enabled = zu

        ' Vk is shown and reset to 3.0 only for supply air with a non-zero damper, so any value
        ' typed earlier is overwritten each time this runs. In every other case it is hidden and
        ' zeroed, matching the zero Vk that Calcula sends.
        If zu AndAlso Not cmbCompuerta.SelectedValue.Equals("0") Then
            txtVk.Text = 3.ToString("#0.0")
            txtVk.Visible = True
            lblVk.Visible = True
            lblVkU.Visible = True
        Else
            txtVk.Text = 0.ToString("#0.0")
            txtVk.Visible = False
            lblVk.Visible = False
            lblVkU.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Uses the same substring test as IniCmbCompuerta, so the damper combo can only be changed for
    ''' the louvres that are offered the 100 default.
    ''' </summary>
    Public Sub controlSSK()
        If "2b,2c,06,07".Contains(cmbLamas.SelectedValue) Then
            cmbCompuerta.Enabled = True
        Else
            cmbCompuerta.Enabled = False
        End If
    End Sub

#End Region

#Region "MenusStrip"

    ''' <summary>
    ''' Comparison is on upper case. "Linear" shows the BIM item and hides the comfort, project,
    ''' store and documents items. "Trimble" shows the BIM item and leaves those four as they are.
    ''' Any other value, including the empty default, hides the BIM item and its label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        Select Case TipoBIM.ToUpper
            Case "Linear".ToUpper
                tsBIM.Visible = True

                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)

            Case "Trimble".ToUpper
                tsBIM.Visible = True

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)

            Case Else
                tsBIM.Visible = False

                lblBIMPlenum.Visible = False

        End Select
    End Sub

    ''' <summary>
    ''' Dispatches on the clicked item's Name. The row actions fetch the row through DefaultView at
    ''' the grid index, so the row follows the view's sort and filter order, not the table order.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As ToolStripItemClickedEventArgs) _
                Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootPA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsInfo"
                    showlimits()
                Case "tsCalculo"
                    Calcula()
                Case "tsReset"
                    resetForm()
                Case "tsFiltroSi"
                    FiltroSi()
                Case "tsFiltroNo"
                    FILTRO("", "")
                Case "tsConfor"
                    reLanza()
                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaPA(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenPA.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim miForm As New frmDocumentos("PA")
                    miForm.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            ' clsError is shown as is; any other exception is wrapped in objError with annex
            ' "DISA" before being shown.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Collects only the direct children of pnCalculo that are mCaja boxes named "txt…" and opens
    ''' the limits form for them as a child of this form's MDI parent.
    ''' </summary>
    Public Sub showlimits()
        Dim tb As New List(Of mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is mCaja AndAlso ctrl.Name.StartsWith("txt") Then tb.Add(ctrl)
        Next
        Dim f As New frmLimitesNew(tb, "PA", "Z")
        f.MdiParent = Me.ParentForm
        f.Show()
    End Sub

    ''' <summary>
    ''' Empties the results and filter, zeroes the stored H and L, and rebuilds the combos in order.
    ''' It then returns the button bar to its start panel, rebinds the grid with no data and
    ''' reapplies the form limits.
    ''' </summary>
    Public Sub resetForm()
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        Call FILTRO("", "")
        miH = 0
        miL = 0
        Call iniValues()
        Call IniCmbTipo()
        Call IniCmbPerfil()
        Call IniCmbLamas()
        Call IniCmbAire()
        Call IniCmbTemperatura()

        Call Botonera.BontonClick(CStr(spnInicio.Tag)) ' Siempre al Principio

        Call actDatos(dgModels, Nothing) ' Actualiza Datos 
        Call limitesForm()
    End Sub

#End Region

#Region "Subs"
    ''' <summary>
    ''' The data sheet opens only when codeRefresh accepts the row.
    ''' </summary>
    Private Sub InformaPA(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim frm As Control = New frmFichaRejillaOctAK(l, "PA")
            frm.Show()
            frm.BringToFront()
            frm.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Errors here are rethrown, not shown, so menu_ItemClicked is the one that displays them.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' An active project id that no longer passes okProyecto is cleared. The user is then
            ' warned and offered the project dialog, and the save stops if still no project is
            ' active.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0 ' Por si Eliminan el Proyecto Activo
            If frmContainer.ProActID = 0 Then
                Dim c As New frmAvisoNw(SacaError("202", superFrm.textosTB), "", 0, 1, Nothing)
                c.ShowDialog()
                c.Dispose()
                Call cosas.abreProDia(Me)

                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            ' The code check uses the grid's current row, while the saved data comes from Lin.
            ' Both are the same row when this is called from the menu.
            Dim rs As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(rs, _nwCode) Then Exit Sub
            ' Ok a grabar la linea
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim codigo As String = Lin.Item("CODIGO")
                Dim Texto As String = Lin.Item("TEXTO")
                ' The stored price is offered only when an existing line is being edited; a new
                ' line starts at 0.
                Dim fPrecio As Double = IIf(linProyecto <> 0, precio, 0)
                Using Ficha As New frmProyectoLinea(Pos1, Pos2, codigo, Texto, Observa, Unidades, fPrecio, False, "PA", Lin)
                Ficha.ShowDialog()
                If Ficha.estado Then
                    If linProyecto <> 0 Then
                        ' If the user answers Yes, the existing line is unlocked and linProyecto
                        ' is set to 0, so FichaLin receives 0 instead of that line's id.
                        Using aviso As New frmAvisoNw(SacaError("5211", superFrm.textosTB) & "?", "", 3, 1, Nothing)
                            aviso.ShowDialog()
                            If aviso.DialogResult = System.Windows.Forms.DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, Ficha.txtPos1.Text, Ficha.txtPos2.Text,
                                 Ficha.txtArticulo.Text, Ficha.txtDescripcion.Text, Ficha.txtUnidades.Text,
                                 Ficha.txtPrecio.Text, "PA", Ficha.txtObservaciones.Text, "", filaXML(Lin), "", Ficha.comercialXML)
                    Call modLineas.setLinea(linProyecto)
                    Call cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                Call modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' Shown when lockLinea refuses the lock; nothing is saved.
                msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch ex As clsError
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim frm As Control = New frmComfort
            frm.Show()
            frm.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the old results and shows a progress message, with Refresh so it is painted before
    ''' the calculation runs.
    ''' </summary>
    Private Sub Calcula()
        Try
            dtModels.Clear() ' la tabla
            msjTotal.Text = SacaError("5205", superFrm.textosTB)
            Call Me.Refresh()

            Call fichaRevisada()

            iModel = New GalvaVia.REJILLAS.PA()
            iModel.Idioma = _idioma
            ' The type joins the two combos with a hyphen, e.g. type "R" and louvre "06" give
            ' "R-06".
            iModel.TIPO = $"{cmbTipo.SelectedValue}-{cmbLamas.SelectedValue}"
            ' miH and miL, like miNwCode, _AK and _AKTexto below, are read once and reset, so a
            ' later calculation does not reuse them.
            iModel.H = CInt(miH)
            miH = 0
            iModel.L = CInt(miL)
            miL = 0
            iModel.Aire = CStr(cmbAire.SelectedValue)
            iModel.Techo = CStr(cmbTecho.SelectedValue)
            iModel.Temperatura = CStr(cmbTemperatura.SelectedValue)
            ' "And" evaluates both sides. SS is "SI" only for the damper louvres with a non-zero
            ' damper; otherwise damper and Vk are sent as 0.
            If "2b,2c,06,07".Contains(cmbLamas.SelectedValue) And Not cmbCompuerta.SelectedValue.Equals("0") Then
                iModel.SS = "SI"
                iModel.Compuerta = cmbCompuerta.SelectedValue
                iModel.Vk = CDbl(txtVk.Text)
            Else
                iModel.SS = "NO"
                iModel.Compuerta = 0
                iModel.Vk = 0
            End If
            ' CInt rounds VZU to a whole number, e.g. "12.6" becomes 13.
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.X = CDbl(txtX.Text)
            iModel.Y = CDbl(txtY.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atoh = CDbl(txtATH.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Xkr = CDbl(txtXKR.Text)
            iModel.Yh = CDbl(txtYH.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn, miNwCode)
            miNwCode = ""
            iModel.AK = _AK
            _AK = ""
            iModel.AKTexto = _AKTexto
            _AKTexto = ""
            Call iModel.misModelos()
            ' The previous filter is saved before dtModels is replaced by the model's new table.
            ' If rFiltro cannot reapply it, the filter and its message are cleared.
            Dim filtroAnterior As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            If Not rFiltro(filtroAnterior, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If
            ' The total is the view count, so it reflects the active filter.
            msjTotal.Text = SacaError("5203", superFrm.textosTB) & ":" & dtModels.DefaultView.Count
            ' An empty result is raised as an exception so the generic handler shows it with annex
            ' "PA", and the grid is not rebound.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", superFrm.textosTB))
            Call actDatos(dgModels, dtModels) ' Actualiza Datos
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "PA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

#End Region

End Class
