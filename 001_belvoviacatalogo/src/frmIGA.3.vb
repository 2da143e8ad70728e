Option Compare Text

Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Grupos
Imports ZenlaTo.Difusores

''' <summary>
''' The IGA form's load, layers, combos, visible boxes, toolbar, limits window, reset,
''' calculation, data sheet, project line, grid and BIM export, after the IKA form. The mode is
''' isothermal (I), cooling (F) or heating (C); the calculator keeps it as TEMPERATURA.
''' </summary>
Partial Public Class frmIGA
    Inherits belvovia.controles.frmBaseA

    Private Sub frmIGA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' When both BIM flags are set, Linear takes precedence over Trimble.
            tsMenuBIMCheck(If(withBIMLinear, "Linear", If(withBIMTrimble, "Trimble", "")))
            ' Set before clsIdiomas is built below, since the translated texts are looked up by
            ' the form name.
            Name = "frmIGA"
            chargeTxtList()
            ' Here this model only supplies the cuadros. Calcula builds a fresh one for every
            ' calculation.
            iModel = New clsIGA With {.Idioma = _idioma}
            cuadros = iModel.cuadroFn("IGA")
            ' Starting lower bound for the results panel. siFoco changes it whenever the image
            ' layer is shown or hidden.
            spcGrande.Panel2MinSize = 240
            idiomaForm = New clsIdiomas(_idioma, Name)
            CargarIdiomas()
            Navegar($"{superFrm.rutaGaleria}HELP\IGA.mht")
            ' Stacks the tagged panels at one origin before any layer is shown.
            iniciaCapas(spcGrande.Panel1)
            Botonera.VB_Load()
            Tabulame(kTabControles)
            ' resetForm needs idiomaForm for the combo texts and Botonera for the start layer, so
            ' it runs only after both are set up.
            resetForm()
            picIGA.Image = CType(rm.GetObject("IGA"), Bitmap)
            ' A preset model picks cmbTipo by its first three characters and is then cleared, so
            ' it applies to this load only. A value shorter than three characters throws and is
            ' reported under IGA.
            If miModelo <> "" Then
                cmbTipo.SelectedValue = miModelo.Substring(0, 3)
                miModelo = ""
                txtVZU.Focus()
            End If
            ' Start data are calculated through lanzame, then the row is marked deleted so it is
            ' not used again.
            If datosIni IsNot Nothing Then
                lanzame(datosIni)
                datosIni.Delete()
            End If
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IGA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub CargarIdiomas()
        Try
            revisaIdioma(Me, idiomaForm.getListadoDT)
            revisaTT(Me, idiomaForm.getListadoDT)
            Text = miTitulo.Text
        Catch ex As Exception
            objError.MsgAnexo = "Tecnico"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub iniciaCapas(pnl As Control)
        ' Only direct children of pnl are visited. Panels whose Tag is Nothing or empty keep their
        ' designer place and size.
        For Each c As Control In pnl.Controls
            ' Panels with a Tag are image layers stacked at one origin; spnImg is the tall one.
            If TypeOf c Is Panel AndAlso CType(c, Panel).Tag <> "" Then
                CType(c, Panel).Location = New Point(4, 22)
                If CType(c, Panel).Name = "spnImg" Then
                    CType(c, Panel).Size = New Size(729, 550)
                Else
                    CType(c, Panel).Size = New Size(729, 290)
                End If
            End If
        Next
    End Sub

    Private Sub siFoco(sender As Object, e As EventArgs) Handles spnImg.VisibleChanged
        ' When the image layer shows, the minimum drops to 0 before the splitter moves right to
        ' 572. When it hides, the splitter returns to 314 and Panel2MinSize takes the rest of the
        ' width, for example 686 for a width of 1000.
        If spnImg.Visible Then
            spcGrande.Panel2MinSize = 0
            spcGrande.SplitterDistance = 572
        Else
            spcGrande.SplitterDistance = 314
            spcGrande.Panel2MinSize = spcGrande.Width - spcGrande.SplitterDistance
        End If
    End Sub

    Private Sub frm_Paint(sender As Object, e As PaintEventArgs) Handles spnInicio.Paint, spnImg.Paint, picIGA.Paint, picFIG.Paint
        Using borde As New Pen(Color.DarkGray, 2)
            ' Draws a 2-pixel dark grey frame 1 pixel inside the edges. Width and Height are read
            ' late-bound from sender, so every control wired here must have them.
            e.Graphics.DrawRectangle(borde, New Rectangle(1, 1, CInt(sender.Width - 2), CInt(sender.Height - 2)))
        End Using
    End Sub

    ''' <summary>
    ''' Overrides the base key hook: Enter in a box starts the calculation, and other keys do
    ''' nothing here.
    ''' </summary>
    Public Overrides Sub control_Enter(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            Calcula()
        End If
    End Sub

    Public Sub iniValues()
        Try
            ' Inputs and result labels are set to 0 in the format of their own precision. rX uses
            ' #0.0# while txtX uses #0.0.
            txtVZU.Text = 0.ToString("#0")
            txtLWA.Text = 0.ToString("#0")
            txtAPT.Text = 0.ToString("#0")
            txtX.Text = 0.ToString("#0.0")
            txtVMAX.Text = 0.ToString("#0.00")
            txtATK.Text = 0.ToString("#0.0")
            txtXKR.Text = 0.ToString("#0.0")
            txtATH.Text = 0.ToString("#0.0")
            txtYH.Text = 0.ToString("#0.0")
            txtI.Text = 0.ToString("#0.0")
            txtTV.Text = 0.ToString("#0.00")

            rVzu.Text = 0.ToString("#0")
            rLwa.Text = 0.ToString("#0")
            rApt.Text = 0.ToString("#0")
            rX.Text = 0.ToString("#0.0#")
            rVmax.Text = 0.ToString("#0.00")
            rAtk.Text = 0.ToString("#0.0")
            rXkr.Text = 0.ToString("#0.0")
            rATH.Text = 0.ToString("#0.0")
            rYH.Text = 0.ToString("#0.0")
            rI.Text = 0.ToString("#0.0")
            rTv.Text = 0.ToString("#0.00")

            ' unlockAll is given allTxt, so every box can be edited again after a reset.
            unlockAll(allTxt)
        Catch ex As Exception
            objError.MsgAnexo = "IGA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub IniCmbTipo()
        Try
            Dim combo As New List(Of cmbItems)
            ' The only model, with an empty text. Calcula passes the selected value as TIPO.
            combo.Add(New cmbItems("IGA", ""))
            IniCombo(cmbTipo, combo, "")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbAire()
        Try
            Dim combo As New List(Of cmbItems)
            ' Z is the default air direction, and checkVar shows the mode-dependent boxes only for
            ' Z.
            combo.Add(New cmbItems("Z", IdiomaObj("btnImpulsion", idiomaForm.getListadoDT)))
            combo.Add(New cmbItems("A", IdiomaObj("btnRetorno", idiomaForm.getListadoDT)))
            IniCombo(cmbAire, combo, "Z")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbModo()
        Try
            Dim combo As New List(Of cmbItems)
            combo.Add(New cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT)))
            combo.Add(New cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            combo.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            IniCombo(cmbModo, combo, "I")
        Catch ex As Exception
        End Try
    End Sub

    Public Sub IniCmbTecho()
        Try
            Dim combo As New List(Of cmbItems)
            combo.Add(New cmbItems("SI", IdiomaObj("btnTecho", idiomaForm.getListadoDT)))
            combo.Add(New cmbItems("NO", IdiomaObj("btnVena", idiomaForm.getListadoDT)))
            IniCombo(cmbTecho, combo, "NO")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub combos_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbModo.SelectedValueChanged, cmbAire.SelectedValueChanged, cmbTecho.SelectedValueChanged
        Try
            ' checkVar runs before limitesForm. Any error from either is dropped silently.
            checkVar()
            limitesForm()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Isothermal shows throw and velocity; cooling adds the cooled-jet drop (ΔtK, xR); heating
    ''' shows the warm-jet values (ΔtH, yH). Hidden boxes are zeroed, visible ones rerun their
    ''' TextChanged handler.
    ''' </summary>
    Public Sub checkVar()
        Dim pdX As String() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim pdVmax As String() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim pdAtk As String() = {"lblAtk", "lblAtk_U", "txtAtk", "rAtk"}
        Dim pdXkr As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim pdAth As String() = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim pdYh As String() = {"lblYh", "lblYh_U", "txtYh", "rYh"}

        ' All six groups are hidden first, then shown by mode only for air Z. With A every group
        ' stays hidden and its box is zeroed. Example: Z with F shows X, Vmax, ΔtK and xR, while
        ' ΔtH and yH go to 0.
        For Each grupo As String() In {pdX, pdVmax, pdAtk, pdXkr, pdAth, pdYh}
            saCam(grupo, False)
        Next
        If cmbAire.SelectedValue = "Z" Then
            Select Case cmbModo.SelectedValue
                Case "F"
                    saCam(pdX, True)
                    saCam(pdVmax, True)
                    saCam(pdAtk, True)
                    saCam(pdXkr, True)
                Case "C"
                    saCam(pdAth, True)
                    saCam(pdYh, True)
                Case Else
                    saCam(pdX, True)
                    saCam(pdVmax, True)
            End Select
        End If

        ' Hidden boxes get 0 so Calcula can still convert them with CDbl. Visible ones rerun
        ' txt_TextChanged so their current text is checked again.
        If Not txtX.Visible Then txtX.Text = 0.ToString("#0.0") Else txt_TextChanged(txtX, EventArgs.Empty)
        If Not txtVMAX.Visible Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATK.Visible Then txtATK.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATK, EventArgs.Empty)
        If Not txtXKR.Visible Then txtXKR.Text = 0.ToString("#0.0") Else txt_TextChanged(txtXKR, EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)
    End Sub

    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        ' The comparison ignores case. An empty or unknown value hides the BIM item and its label.
        Dim TipoBIMString As String = TipoBIM.ToUpper()

        If TipoBIMString = "Linear".ToUpper() Then
            tsBIM.Visible = True
            ' The Linear branch also hides the comfort, project, store and documents items; the
            ' other BIM branch leaves them as they are.
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
        ElseIf TipoBIMString = "Trimble".ToUpper() Then
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", superFrm.textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub

    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' Row actions need rows and a current grid row. The row is taken through
                    ' DefaultView at the grid index, so a sorted or filtered view maps to the
                    ' right DataRow.
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootIGA(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaIGA(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    ' Opens the store only when almacenIGA already holds rows.
                    If almacenIGA.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim documentos As New frmDocumentos("IGA")
                    documentos.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As datos.Excepcion.clsError
            ' Errors from the actions are shown here, including those GrabarLinea throws on.
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IGA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub showlimits()
        Dim cajas As New List(Of mCaja)
        For Each ctl As Control In pnCalculo.Controls
            ' Passes only direct children of pnCalculo that are mCaja boxes named txt…, together
            ' with the air direction.
            If TypeOf ctl Is mCaja AndAlso ctl.Name.StartsWith("txt") Then cajas.Add(CType(ctl, mCaja))
        Next
        Dim limites As New frmLimitesNew(cajas, "IGA", CStr(cmbAire.SelectedValue))
        ' The limits window joins the same MDI parent as this form.
        limites.MdiParent = Me.ParentForm
        limites.Show()
    End Sub

    Public Sub resetForm()
        ' Order: old results and filter are cleared, miNW is set to 0, the boxes are zeroed and
        ' the combos rebuilt, whose change handlers run checkVar and limitesForm. Then the start
        ' layer is shown, the grid emptied and limitesForm run once more.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miNW = 0
        iniValues()
        IniCmbTipo()
        IniCmbAire()
        IniCmbModo()
        IniCmbTecho()
        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub

    Private Sub InformaIGA(ByVal l As DataRow)
        Try
            ' The sheet opens, non-modal, only when codeRefresh accepts the row with _nwCode.
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim ficha As Control = New frmFichaDifusorCompleta(l, "IGA")
            ficha.Show()
            ficha.BringToFront()
            ficha.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Try
            ' A stored project id that okProyecto rejects is reset to 0. With no project the user
            ' is warned and offered the project dialog, and nothing is written unless a project
            ' was chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim aviso As New frmAvisoNw(SacaError("202", superFrm.textosTB))
                aviso.ShowDialog()
                aviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            Dim l As DataRow = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            ' The line is locked before editing, and the Finally below unlocks it whether or not
            ' the dialog is confirmed.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) = True Then
                Try
                Dim codigo As String = Lin.Item("CODIGO")
                Dim Texto As String = Lin.Item("TEXTO")
                ' An existing line keeps its price; a new line starts at 0.
                Dim dblPrecio As Double = IIf(CBool(linProyecto), CDbl(precio), 0)

                Using fichaLin As frmProyectoLinea = New frmProyectoLinea(Pos1, Pos2, codigo, Texto, Observa, Unidades, dblPrecio, False, "IGA", Lin)
                fichaLin.ShowDialog()

                If fichaLin.estado Then
                    If CBool(linProyecto) Then
                        ' For an existing line the user is asked. Yes unlocks that line and sets
                        ' linProyecto to 0 before FichaLin is called.
                        Using aviso As New frmAvisoNw(SacaError("5211", superFrm.textosTB) + "?", "", 3)
                            aviso.ShowDialog()
                            If aviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    ' Units and price come from the dialog's boxes through CDbl, and the row
                    ' itself goes in as XML. Text that does not convert throws and leaves as
                    ' objError.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, fichaLin.txtPos1.Text, fichaLin.txtPos2.Text, fichaLin.txtArticulo.Text, fichaLin.txtDescripcion.Text, CDbl(fichaLin.txtUnidades.Text), CDbl(fichaLin.txtPrecio.Text), Lin.Item("TIPO").ToString.Trim(), fichaLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", fichaLin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' The lock was refused, so nothing is edited and message 930 is shown.
                msgError(SacaError("930", superFrm.textosTB))
            End If
        Catch ex As datos.Excepcion.clsError
            ' Errors are not shown here but thrown to menu_ItemClicked, which shows them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim conf As Control = New frmComfort
            conf.Show()
            conf.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub Calcula()
        Try
            dtModels.Clear()
            ' Refresh paints the status text before the calculation starts, because the form does
            ' not repaint while Calcula runs.
            msjTotal.Text = SacaError("5205", textosTB)
            Refresh()
            fichaRevisada()

            ' A fresh model per run. miNW, miNwCode, _SK and _SKTexto are handed over and then
            ' cleared, so each one applies to a single calculation.
            iModel = New clsIGA With {.Idioma = _idioma}
            iModel.TIPO = cmbTipo.SelectedValue
            iModel.NW = miNW
            miNW = 0
            iModel.Aire = cmbAire.SelectedValue
            iModel.Temperatura = cmbModo.SelectedValue
            iModel.Techo = cmbTecho.SelectedValue
            ' Conversions follow the current culture. CInt rounds .5 to the even integer, so 12.5
            ' gives 12, and text that does not convert throws and is reported under IGA.
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)
            iModel.X = CDbl(txtX.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Xkr = CDbl(txtXKR.Text)
            iModel.Atoh = CDbl(txtATH.Text)
            iModel.Yh = CDbl(txtYH.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)
            ' An explicit new code wins; otherwise codigoOn supplies one.
            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""
            iModel.SK = _SK
            _SK = ""
            iModel.SKTexto = _SKTexto
            _SKTexto = ""
            iModel.misModelos()

            ' The filter is read before dtModels is replaced and reapplied to the new rows.
            Dim txtFilter As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.getModelos
            ' When the old filter cannot be applied to the new rows, the filter and its message
            ' are cleared.
            If Not rFiltro(txtFilter, dtModels) Then
                msjFiltro.Text = ""
                FILTRO("", "")
            End If

            ' The count shown is the filtered view's: 40 rows with 12 passing shows 12. An empty
            ' result is raised as message 5204, and the grid is not rebound.
            msjTotal.Text = SacaError("5203", textosTB) & ":" & dtModels.DefaultView.Count
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", textosTB))
            actDatos(dgModels, dtModels)
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "IGA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Private Sub shootIGA(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim myDif As New BELVOVIA.Calculators.BraleTec.DTOs.DataPointsDTOs.IGADataPointDTO
            myDif.Type = CStr(l("CODIGO"))
            ' Z becomes intake and any other value outtake. Air flow, pressure loss and sound
            ' level are converted to integers with CInt.
            myDif.AirThrow = If(l("AIRE") = "Z", "intake", "outtake")
            myDif.AirFlow = CInt(l("VZU"))
            myDif.PressureLoss = CInt(l("APT"))
            myDif.SoundLevel = CInt(l("LWA"))
            Dim Service As New BELVOVIA.Calculators.BraleTec.Services.BIMServices.Difusores.IGABimService With {
                .withBIMTrimble = superFrm.withBIMTrimble,
                .idioma = superFrm.idioma,
                .dPoint = myDif
            }
            ' Or evaluates both checks, and the export goes ahead only when the service has both
            ' GEO lines and limits.
            If Not Service.HasGEOLines Or Not Service.HasLimits Then
                MsgBox("Not available BIM data for this product")
                Exit Sub
            End If
            Try
                ' The export file is first saved as a test copy under rutaTemp, then sent out with
                ' the Linear flag.
                Dim path = Service.CreateExport(Service.dPoint.Type)
                ServicioGlobal.saveBIMtest(Service.dPoint.Type, path, rutaTemp)
                ServicioGlobal.OutBIM(path, superFrm.withBIMLinear)
            Catch ex As Exception
                ' Inner failures are told apart only by whether the message contains BIM.
                If ex.Message.Contains("BIM") Then
                    MsgBox("Data BIM problems for this product")
                Else
                    MsgBox("Net PIPE Communication problems")
                End If
            End Try
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Protected Sub actDatos(dgw As miDGW, tabla As DataTable)
        Try
            If Not IsNothing(tabla) AndAlso tabla.Rows.Count > 0 Then
                ' Sorting by the misFiltros columns, joined with commas, is set only when there
                ' are rows. Passing Nothing empties the grid.
                tabla.DefaultView.Sort = String.Join(",", misFiltros)
            End If
            ' Columns are rebuilt before binding, so they match the current mode and air
            ' direction.
            Estilo(dgw)
            dgw.DataSource = tabla
            dgw.Invalidate()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    Public Sub Estilo(ByRef df As miDGW)
        df.Columns.Clear()
        df.colorBelvovia = True
        df.miStilo(False, True, misFiltros, False)

        With New miCol(df, "TIPO", "Mod.", 30, True, alin.centrado, "", True, True, Nothing, "", False) : End With
        With New miCol(df, "NW", "NW", 30, True, alin.izquierda, "", True, True, Nothing, "", False) : End With
        ' The flow header reads Vzu for air Z and Vab otherwise.
        With New miCol(df, "VZU", If(cmbAire.SelectedValue = "Z", "Vzu", "Vab"), 30, False, alin.derecha, "[m³/h]", True, False, Nothing, "", False) : End With
        With New miCol(df, "APT", "Δpt", 30, False, alin.derecha, "[Pa]", True, False, Nothing, "", False) : End With
        With New miCol(df, "LWA", "Lwa", 30, False, alin.derecha, "[dB(A)]", True, False, Nothing, "", False) : End With
        ' Optional columns appear only for boxes whose visibleGrid is set, so the grid follows the
        ' boxes checkVar shows.
        If txtX.visibleGrid Then
            With New miCol(df, "X", "x+y", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False) : End With
        End If
        If txtVMAX.visibleGrid Then
            With New miCol(df, "VMAX", "Vmax", 30, False, alin.derecha, "[m/s]", True, False, Nothing, "", False) : End With
        End If
        If txtATK.visibleGrid Then
            With New miCol(df, "ATOK", "Δtk", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False) : End With
        End If
        If txtXKR.visibleGrid Then
            With New miCol(df, "XKR", "xR", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False) : End With
        End If
        If txtATH.visibleGrid Then
            With New miCol(df, "ATOH", "Δth", 30, False, alin.derecha, "[k]", True, False, Nothing, "", False) : End With
        End If
        If txtYH.visibleGrid Then
            With New miCol(df, "YH", "Yh", 30, False, alin.derecha, "[m]", True, False, Nothing, "", False) : End With
        End If
        If txtI.visibleGrid Then
            With New miCol(df, "I", "I", 30, False, alin.derecha, "", True, False, Nothing, "", False) : End With
        End If
        If txtTV.visibleGrid Then
            With New miCol(df, "TV", "TV", 30, False, alin.derecha, "", True, False, Nothing, "", False) : End With
        End If
        ' Column widths are fitted to the width of the results panel.
        df.reCol(spcGrande.Panel2.Width)
    End Sub

    Private Sub Gd_move(sender As Object, e As System.EventArgs) Handles dgModels.CurrentCellChanged
        Try
            If dtModels.Rows.Count <= 0 Then Return
            ' Loads the data of the selected row. Failures, such as having no current row, are
            ' ignored.
            CARGAFICHA(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub DataGridView1_CellMouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles dgModels.CellMouseDoubleClick
        ' A double-click on a data cell stores the model after the user confirms.
        If Not superFrm.withBIMLinear AndAlso e.RowIndex >= 0 AndAlso e.ColumnIndex >= 0 Then
            Dim aviso As New frmAvisoNw(SacaError("5206", superFrm.textosTB), "", 1, 1, Nothing)
            aviso.ShowDialog()
            If aviso.DialogResult = DialogResult.Yes Then
                almacenIGA.cargaUno(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)
            End If
            aviso.Dispose()
        End If
    End Sub
End Class
