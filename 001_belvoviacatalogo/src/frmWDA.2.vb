' Runs a selection screen for WDA diffusers. The regulation, temperature and mounting choices
' decide which input boxes are shown. The toolbar then dispatches to calculation, filtering,
' reset, data sheets, curves and saving a line to a project. Calcula copies the combos and text
' boxes into a new newWDA object and replaces dtModels with its result. It then reapplies the
' previous row filter and rebinds the grid. Row actions always use the grid's current bound row,
' and they do nothing until a calculation has put rows in dtModels. With Option Compare Text, =
' and Select Case string tests here ignore case, but .Equals calls do not.
Option Compare Text

Imports BELVOVIA.Reports.Products

Partial Public Class frmWDA
    Inherits belvovia.controles.frmBaseA

    ''' <summary>
    ''' Used by GrabarLinea to open the project dialog and, after saving, to call revisaLP with
    ''' llamado.
    ''' </summary>
    Protected cosas As catalogo.cosas.clsCosas
    ''' <summary>
    ''' tsAlmacen opens miAlmacen only when getAlmacen returns at least one row.
    ''' </summary>
    Dim almacenWDA As clsDIFalmacen
    ''' <summary>
    ''' Results of the last calculation. Calcula replaces this reference and resetForm clears it.
    ''' Every row action checks Rows.Count before reading the grid.
    ''' </summary>
    Dim dtModels As DataTable
    ''' <summary>
    ''' One-shot override for the NW value. When it is nonzero, Calcula uses it instead of cmbNW.
    ''' Calcula resets it to 0 on both branches, and resetForm also sets it to 0.
    ''' </summary>
    Dim miNW As Integer
    ''' <summary>
    ''' One-shot code for Calcula. When it is empty, Calcula uses codigoOn() instead, and it is
    ''' cleared after each calculation.
    ''' </summary>
    Dim miNwCode As String
    ''' <summary>
    ''' Passed to codeRefresh before a row is shown on a data sheet or saved to a project.
    ''' </summary>
    Dim _nwCode As Boolean
    Protected modProyecto As clsProyecto
    Protected modLineas As clsLineas
    ''' <summary>
    ''' Pos1, Pos2, Observa, Unidades and precio pre-fill the project line dialog in GrabarLinea.
    ''' </summary>
    Dim Pos1 As String
    Dim Pos2 As String
    Dim Observa As String
    ''' <summary>
    ''' Identifies the project line being edited. GrabarLinea locks and unlocks by this value and
    ''' sends it to FichaLin and setLinea. When it is 0, the price offered is 0.
    ''' </summary>
    Dim linProyecto As Integer
    Dim Unidades As Integer
    Dim precio As Integer
    Dim llamado As Form

    ' Todas las funciones especificas que sean necesarias
    Sub IniCmbCompuerta()
        ' Any exception, for example from a SelectedValue of Nothing, is swallowed and the combo
        ' is left as it was.
        Try
            Dim items As New List(Of controles.comun.cmbItems) 'coleccion de items

            'sin regulacion (DV0) no hay compuerta
            items.Add(New controles.comun.cmbItems("0", "--"))
            ' Example: with regulation DV0 the list is just "--" and "0" is selected. Any other
            ' regulation yields --, 50%, 75% and 100%, with "100" preselected.
            If Not cmbRegulacion.SelectedValue.Equals("DV0") Then items.Add(New controles.comun.cmbItems("50", "50%"))
            If Not cmbRegulacion.SelectedValue.Equals("DV0") Then items.Add(New controles.comun.cmbItems("75", "75%"))
            If Not cmbRegulacion.SelectedValue.Equals("DV0") Then items.Add(New controles.comun.cmbItems("100", "100%"))
            IniCombo(cmbCompuerta, items, If(Not cmbRegulacion.SelectedValue.Equals("DV0"), "100", "0"))

        Catch ex As Exception
        End Try

    End Sub

    Sub IniCmbTemperatura()
        Try
            Dim items As New List(Of controles.comun.cmbItems) 'coleccion de items
            items.Add(New controles.comun.cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT))) 'Frio
            items.Add(New controles.comun.cmbItems("I", IdiomaObj("btnIsotermo", idiomaForm.getListadoDT))) 'isotermo
            items.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT))) 'calor
            IniCombo(cmbTemperatura, items, "F") 'Frio

        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Shared by the temperature combo and the vertical check box. Setting chkVertical.Checked to
    ''' False from checked raises CheckedChanged, so this handler runs once more. On that second
    ''' pass the box is already unchecked, so it goes no deeper.
    ''' </summary>
    Private Sub CmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged, chkVertical.CheckedChanged

        If cmbTemperatura.SelectedValue.Equals("F") AndAlso chkVertical.Checked Then 'frio con montaje V
            lblVmax.Text = "Vmittel"
        Else
            lblVmax.Text = "Vmax"
        End If

        'SI isotermo, ocultamos el check vertical porque da igual(los valores lo son)
        If cmbTemperatura.SelectedValue.Equals("I") Then
            chkVertical.Visible = False
            chkVertical.Checked = False
        Else
            chkVertical.Visible = True
        End If

        ' Both run after the checkbox has reached its final state, so field visibility and the
        ' picture match the isothermal rule.
        checkVar() 'comprueba que campos son visibles
        checkPic() 'pone la foto
    End Sub

    Sub checkVar()

        'declarar todas las varibles segun el tipo de montaje
        Dim aXmm() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim aYmm() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim aVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim aAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim aAth() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim aYh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim aI() As String = {"lblI", "txtI", "rI"}
        Dim aTv() As String = {"lblTv", "txtTv", "rTv"}

        'visibilidad por defecto de los campos
        saCam(aXmm, True)
        ' Defaults: only X and Vmax on; the NW and temperature cases below adjust from here.
        saCam(aYmm, False)
        saCam(aVmax, True)
        saCam(aAtK, False)
        saCam(aAth, False)
        saCam(aYh, False)
        saCam(aI, False)
        saCam(aTv, False)

        'caso normales segun NW
        If Not cmbNW.SelectedValue.Equals("400") Then
            'caso normales segun temperatura
            If cmbTemperatura.SelectedValue.Equals("F") Then 'FRIO
                saCam(aYmm, True)
                saCam(aAtK, True)
                If chkVertical.Checked Then
                    saCam(aXmm, False)
                End If
            ElseIf cmbTemperatura.SelectedValue.Equals("C") AndAlso chkVertical.Checked Then 'Calor Vertical Ceiling
                saCam(aXmm, False)
                saCam(aVmax, False)
                saCam(aAth, True)
                saCam(aYh, True)
            End If

            saCam(aI, True)
            saCam(aTv, True)

        Else 'caso special NW400
            ' With NW 400 both default fields are switched off, so none of these eight groups
            ' stays visible.
            saCam(aXmm, False)
            saCam(aVmax, False)
        End If


        'propiedades cuadrda de texto
        'X
        If Not txtX.Visible Then
            ' Hidden boxes get a formatted zero because Calcula converts all eight boxes with CDbl
            ' whether shown or not. Visible boxes rerun txt_TextChanged so their current text is
            ' checked again.
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If

        'Y
        If Not txtY.Visible Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtY, EventArgs.Empty)
        End If
        'Vmax
        If Not txtVMAX.Visible Then
            ' Vmax and Tv use two decimals; the other boxes use one.
            txtVMAX.Text = 0.ToString("#0.00") 'limpiamos
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        'AtK
        If Not txtATK.Visible Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        'Ath
        If Not txtATH.Visible Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        'Yh
        If Not txtYH.Visible Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
        End If
        'I
        If Not txtI.Visible Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        'Tv
        If Not txtTV.Visible Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Picks resource "Jx" for vertical mounting and "J" otherwise.
    ''' </summary>
    Sub checkPic()

        If chkVertical.Checked Then
            'foto segun montaje vertical
            picJ.Image = CType(rm.GetObject("Jx"), Bitmap)
        Else
            'foto segun montaje horizontal
            picJ.Image = CType(rm.GetObject("J"), Bitmap)
        End If
    End Sub
    ''' <summary>
    ''' The argument is uppercased before comparison. "LINEAR" hides every other listed toolbar item
    ''' and shows message 992. "TRIMBLE" shows the same message without hiding anything else. Any
    ''' other value, including the empty default, hides tsBIM and the label.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        Dim bTipoBIM = TipoBIM.ToUpper()
        Select Case bTipoBIM

            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsCurva.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)

            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", controles.superFrm.textosTB)

            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False

        End Select
    End Sub
    ''' <summary>
    ''' Dispatches by item name. clsError exceptions are shown as they are; any other exception is
    ''' wrapped in objError with annex "DISA". Exceptions rethrown by GrabarLinea are reported here.
    ''' </summary>
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            'clase para detectar que boton ha sido pulsado por el nombre
            Select Case e.ClickedItem.Name

                Case "tsBIM"
                    ' The row is the grid's bound item, so it is the row the grid shows, also when
                    ' the grid shows a copy of dtModels (BIM).
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootWDA(DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row)

                Case "tsInfo" 'parametros limites
                    showlimits()

                Case "tsCalculo" 'CALCULO
                    Calcula() 'boton de calculo

                Case "tsReset"
                    resetForm()

                Case "tsFiltroSi"
                    FiltroSi()

                Case "tsFiltroNo"
                    ' Empty arguments remove the current filter.
                    FILTRO("", "") 'quitar filtro

                Case "tsCurva"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then curvaWDA(DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row)

                Case "tsConfor" 'Configurador
                    reLanza()

                Case "tsProyecto"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row)

                Case "tsFicha"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaWDA(DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row)

                Case "tsAlmacen"
                    If almacenWDA.getAlmacen.Rows.Count > 0 Then miAlmacen()


                Case "tsDocumentos" 'documentacion
                    ' Each click opens a new, separate documentation window.
                    Dim miDoc As New frmDocumentos("WDA")
                    miDoc.Show()

                Case "tsSalir"
                    Me.Close()

            End Select


        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Only direct children of pnCalculo are scanned, so mCaja boxes inside nested containers are
    ''' not sent to the limits window.
    ''' </summary>
    Sub showlimits()
        Dim limits As New List(Of controles.mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then
                limits.Add(ctrl)
            End If
        Next
        Dim frmLimitesDif As New frmLimitesNew(limits, "WDA", "Z")
        frmLimitesDif.MdiParent = Me.ParentForm
        frmLimitesDif.Show()
    End Sub

    ''' <summary>
    ''' Clears the results, messages and filter, and drops any pending NW override. It then
    ''' reinitialises the radio buttons and combos and clicks the start button of the button bar.
    ''' </summary>
    Sub resetForm()
        dtModels.Clear() 'limpio los modelos
        dgModels.Refresh() 'refresco los modelos
        msjTotal.Text = "" 'limpio msj modelos
        msjFiltro.Text = "" 'limpio msf filtro
        FILTRO("", "") 'limpio filtro
        miNW = 0
        'limpiamos la foto
        picWDA.Image = CType(rm.GetObject("WDA"), Bitmap)
        iniValues() 'inicio los radiobuttones
        IniCmbTipo() 'incilizo el combo tipo
        IniCmbEjecucion() 'incilizo el combo ejecucion

        'pulso al boton de inicio de la botonera
        Botonera.BontonClick(CType(spnInicio.Tag, String))

        actDatos(dgModels, Nothing) 'solo estable las cabeceras

        'limpio las variables
        limitesForm() 'limpio variables del form

    End Sub

    ''' <summary>
    ''' If codeRefresh returns False, no data sheet is opened.
    ''' </summary>
    Private Sub InformaWDA(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub 'actualizamos el codigo
            Dim miFicha As Control = New frmFichaDifusorCompleta(l, "WDA")
            miFicha.Show()
            miFicha.BringToFront()
            miFicha.Focus()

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

            ' An ID that fails the project check is reset to 0, so the user is asked to pick a
            ' project. The method stops if none is chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                'Decimos al usuario que seleccione un proyecto
                Dim tx2 As String = SacaError("202", controles.superFrm.textosTB)
                Dim messageBox As controles.frmAvisoNw = New controles.frmAvisoNw(tx2, "", 0, 1, Nothing)
                messageBox.ShowDialog()
                messageBox.Dispose()
                'abrimos el proyecto
                cosas.abreProDia(Me)
                'comprobamos si hay que hacer algo
                If frmContainer.ProActID = 0 Then Exit Sub

            End If

            ' The menu handler passes Lin from the same current row, so pindexRow and Lin refer to
            ' one record.
            Dim pindexRow As DataRow = DirectCast(dgModels.CurrentRow.DataBoundItem, DataRowView).Row 'dataview con los valores en cada registro
            If Not codeRefresh(pindexRow, _nwCode) Then Exit Sub 'actualizamos el codigo

            'creo la ficha de la linea
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                ' The Finally block unlocks the line on every exit after a successful lock,
                ' including when the dialog is cancelled or saving throws.
                Try

                Dim mArti As String = CStr(Lin("CODIGO"))
                Dim mDesc As String = CStr(Lin("TEXTO"))
                ' Example: with linProyecto 0 the dialog offers price 0. Otherwise it offers the
                ' stored precio.
                Dim mPrecio As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                Dim miform = New frmProyectoLinea(Pos1, Pos2, mArti, mDesc, Observa, Unidades, mPrecio, False, "WDA", Lin)

                miform.ShowDialog()

                ' Nothing is written unless the line dialog reports estado as True.
                If miform.estado Then
                    ' When an existing line is open, a Yes answer unlocks it and sets linProyecto
                    ' to 0. FichaLin and setLinea then receive 0 instead of the old line number.
                    If linProyecto <> 0 Then
                        'borramos la linea en la BBDD
                        Dim mensaje As String = SacaError("5211", controles.superFrm.textosTB)
                        Using messageBox As controles.frmAvisoNw = New controles.frmAvisoNw(mensaje & "?", "", 3, 1, Nothing)
                            messageBox.ShowDialog()
                            If messageBox.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If


                    'grabamos el item a proyecto
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, miform.txtPos1.Text, miform.txtPos2.Text, miform.txtArticulo.Text, miform.txtDescripcion.Text, CDbl(miform.txtUnidades.Text), CDbl(miform.txtPrecio.Text), "WDA", miform.txtObservaciones.Text, "", filaXML(Lin), "", miform.comercialXML)

                    modLineas.setLinea(linProyecto)

                    'si estamos ya grabado aun proyecto, no cierra
                    cosas.revisaLP(Me, llamado)


                End If
                miform.Dispose() 'destruyo form linea
                Finally
                ' Uses the current linProyecto, which is 0 if the user answered Yes above.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' Shown when lockLinea refuses the line.
                msgError(SacaError("930", controles.superFrm.textosTB))
            End If

        Catch ex As datos.Excepcion.clsError
            ' Errors go back to menu_ItemClicked, which reports them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub

    Private Sub reLanza()
        Try
            Dim miFicha As Control = New frmComfort
            miFicha.Show()
            miFicha.Focus()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    'Calculo de los difusores
    Private Sub Calcula()
        ' Clears the old results and shows message 5205 first. Refresh paints that message before
        ' the calculation runs.
        Try
            'limpiamos la pantalla
            dtModels.Clear()
            msjTotal.Text = SacaError("5205", controles.superFrm.textosTB)
            Refresh()

            'comprobamos si lo lanzan desde ficha
            fichaRevisada()

            ' A new calculation object is created on every run, so no input carries over from the
            ' previous one.
            iModel = New ZenlaTo.Difusores.newWDA
            'idioma del calculo
            iModel.Idioma = _idioma

            'primera parte
            iModel.TIPO = String.Format("{0}", cmbTipo.SelectedValue & "-" & cmbEjecucion.SelectedValue)

            'si viene informado no vien e de cmb
            If miNW <> 0 Then
                ' Example: if miNW was set to a nonzero value elsewhere, this run uses it instead
                ' of cmbNW. The next run falls back to the combo.
                iModel.NW = miNW
                miNW = 0
            Else
                iModel.NW = cmbNW.SelectedValue
                miNW = 0
            End If

            iModel.Temperatura = cmbTemperatura.SelectedValue

            'Montaje
            iModel.Montaje = If(chkVertical.Checked, "V", "")

            'Deflector
            iModel.DS = CStr(cmbDeflector.SelectedValue)
            ' A reducer selection of "RS" becomes "SI"; anything else becomes "NO".
            If cmbReductora.SelectedValue.Equals("RS") Then iModel.RS = "SI" Else iModel.RS = "NO"
            iModel.Compuerta = CStr(cmbCompuerta.SelectedValue)

            ' VZU is converted with CInt and the rest with CDbl. Non-numeric text throws, and the
            ' error is reported under annex "WDA".
            iModel.VZU = CInt(txtVZU.Text)
            iModel.LWA = CDbl(txtLWA.Text)
            iModel.APT = CDbl(txtAPT.Text)

            iModel.X = CDbl(txtX.Text)
            iModel.Y = CDbl(txtY.Text)
            iModel.Vmax = CDbl(txtVMAX.Text)
            iModel.Atoh = CDbl(txtATH.Text)
            iModel.Atok = CDbl(txtATK.Text)
            iModel.Yh = CDbl(txtYH.Text)
            iModel.I = CDbl(txtI.Text)
            iModel.Tv = CDbl(txtTV.Text)

            iModel.NuevoCodigo = If(String.IsNullOrEmpty(miNwCode), codigoOn(), miNwCode)
            miNwCode = ""

            iModel.misModelos() 'llamada al metodo de calculo

            ' The filter is read from the old table before dtModels is replaced, so rFiltro can
            ' try it on the new results.
            Dim miFiltro As String = dtModels.DefaultView.RowFilter
            dtModels = iModel.GetModelos

            'intento aplicar el filtro anterior
            If Not rFiltro(miFiltro, dtModels) Then
                'si no hay filtro limpio los msj
                msjFiltro.Text = ""
                FILTRO("", "") 'quito el filtro
            End If

            'msj con el numero de modelos
            msjTotal.Text = String.Format("{0}:{1}", SacaError("5203", controles.superFrm.textosTB), dtModels.DefaultView.Count)
            ' With no rows, the exception skips actDatos, so the grid is not bound to the new
            ' table.
            If dtModels.Rows.Count <= 0 Then Throw New Exception(SacaError("5204", controles.superFrm.textosTB))

            actDatos(dgModels, dtModels)

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "WDA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

End Class
