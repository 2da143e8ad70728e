' Drives the square Octopus grille search form: which input fields and pictures appear for the
' current air, ceiling and temperature choices, how the toolbar menu is handled, and how a
' selected model is saved as a project line. Combo changes call checkVar, which decides the
' visible field groups, resets hidden inputs and ends with checkPic to pick the matching diagram.
' Menu clicks dispatch on the item name. Row actions always read the DataRow behind the grid's
' current row. Option Compare Text makes the string comparisons with = and Select Case in this
' file case-insensitive, so "z" matches "Z".
Option Compare Text

Imports belvovia.controles

''' <summary>
''' Módulo de códigos para búsqueda de rejilla Octopus cuadrada 
''' </summary>
''' <remarks></remarks>
Partial Public Class frmKGRR
    Inherits controles.frmBaseA

#Region "Variables_Form"

#End Region

    ''' <summary>
    ''' Fills cmbVena with the vane codes and selects L000. L110 and L140 are added only when the
    ''' selected lamas value occurs inside "15", for example "1" or "5". Any exception is swallowed,
    ''' so callers get no signal of failure.
    ''' </summary>
    Sub IniCmbVena()
        Try
            Dim miValues As New List(Of comun.cmbItems)
            miValues.Add(New comun.cmbItems("L000", ""))
            miValues.Add(New comun.cmbItems("L044", ""))
            miValues.Add(New comun.cmbItems("L084", ""))
            If "15".Contains(CStr(cmbLamas.SelectedValue)) Then miValues.Add(New comun.cmbItems("L110", ""))
            If "15".Contains(CStr(cmbLamas.SelectedValue)) Then miValues.Add(New comun.cmbItems("L140", ""))
            miValues.Add(New comun.cmbItems("LREG", ""))


            IniCombo(cmbVena, miValues, "L000")
        Catch ex As Exception
            Return
        End Try
    End Sub

    ''' <summary>
    ''' A change of vane, ceiling or temperature recomputes the visible fields and the diagrams
    ''' through the same pair of calls.
    ''' </summary>
    Private Sub cmbVena_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbVena.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub

    Private Sub cmbTecho_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTecho.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub

    Private Sub cmbTemperatura_SelectedValueChanged(sender As Object, e As EventArgs) Handles cmbTemperatura.SelectedValueChanged
        checkVar()
        checkPic()
    End Sub

    ''' <summary>
    ''' Each array names one field group: label, unit label where present, text box and a fourth
    ''' control. It is passed as a unit to saCam.
    ''' </summary>
    Public Sub checkVar()
        '(x,y,vmax,atk,xkr,ath,yh)
        Dim varZ1 As String() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim varZ2 As String() = {"lblY", "lblY_U", "txtY", "rY"}
        Dim varZ3 As String() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim varZ4 As String() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim varZ5 As String() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim varZ6 As String() = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim varZ7 As String() = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim varZ8 As String() = {"lblI", "txtI", "rI"}
        Dim varZ9 As String() = {"lblTv", "txtTv", "rTv"}

        ' Every group is first passed to saCam with False. Only the groups for the current
        ' air, temperature and ceiling combination are then passed with True.
        saCam(varZ2, False) : saCam(varZ1, False) : saCam(varZ3, False) : saCam(varZ4, False) : saCam(varZ5, False) : saCam(varZ6, False) : saCam(varZ7, False) : saCam(varZ8, False) : saCam(varZ9, False)

        ' Example: air Z, temperature F and ceiling SI gives X, Vmax, I, Tv, AtK and Xkr. Air Z, a
        ' temperature other than F and ceiling NO gives X, Vmax, I, Tv, Ath, Yh, AtK and Y. Any
        ' air value other than Z gets none of these groups.
        If cmbAire.SelectedValue = "Z" Then
            saCam(varZ1, True)
            saCam(varZ3, True)
            saCam(varZ8, True)
            saCam(varZ9, True)
            If cmbTemperatura.SelectedValue = "F" Then
                saCam(varZ4, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(varZ2, True)
                If cmbTecho.SelectedValue = "SI" Then saCam(varZ5, True)
            Else
                saCam(varZ6, True)
                saCam(varZ7, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(varZ4, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(varZ2, True)

            End If

        End If

        ' Hidden inputs are zeroed, with two decimals for Vmax and Tv and one for the rest, so
        ' stale values do not remain. Visible inputs re-run txt_TextChanged so their change
        ' handling runs on the current text.
        If Not txtX.Visible Then txtX.Text = 0.ToString("#0.0") Else txt_TextChanged(txtX, EventArgs.Empty)
        If Not txtY.Visible Then txtY.Text = 0.ToString("#0.0") Else txt_TextChanged(txtY, EventArgs.Empty)
        If Not txtVMAX.Visible Then txtVMAX.Text = 0.ToString("#0.00") Else txt_TextChanged(txtVMAX, EventArgs.Empty)
        If Not txtATK.Visible Then txtATK.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATK, EventArgs.Empty)
        If Not txtXKR.Visible Then txtXKR.Text = 0.ToString("#0.0") Else txt_TextChanged(txtXKR, EventArgs.Empty)
        If Not txtATH.Visible Then txtATH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtATH, EventArgs.Empty)
        If Not txtYH.Visible Then txtYH.Text = 0.ToString("#0.0") Else txt_TextChanged(txtYH, EventArgs.Empty)

        If Not txtI.Visible Then txtI.Text = 0.ToString("#0.0") Else txt_TextChanged(txtI, EventArgs.Empty)
        If Not txtTV.Visible Then txtTV.Text = 0.ToString("#0.00") Else txt_TextChanged(txtTV, EventArgs.Empty)
        checkPic()
    End Sub

    ''' <summary>
    ''' Every picture starts from its "x" resource. Under air Z exactly one is swapped for its
    ''' normal image according to ceiling and temperature: SI/F gives A, NO/F gives J, SI/C gives B,
    ''' NO/C gives D. Other temperature values leave all four pictures on their "x" variants.
    ''' </summary>
    Public Sub checkPic()
        picA.Image = CType(rm.GetObject("Ax"), Bitmap)
        picB.Image = CType(rm.GetObject("Bx"), Bitmap)
        picD.Image = CType(rm.GetObject("Dx"), Bitmap)
        picJ.Image = CType(rm.GetObject("Jx"), Bitmap)

        If cmbAire.SelectedValue = "Z" Then
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "F" Then picA.Image = CType(rm.GetObject("A"), Bitmap)
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "F" Then picJ.Image = CType(rm.GetObject("J"), Bitmap)
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "C" Then picB.Image = CType(rm.GetObject("B"), Bitmap)
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "C" Then picD.Image = CType(rm.GetObject("D"), Bitmap)
        Else
            picA.Image = CType(rm.GetObject("Ax"), Bitmap)
            picB.Image = CType(rm.GetObject("Bx"), Bitmap)
            picD.Image = CType(rm.GetObject("Dx"), Bitmap)
            picJ.Image = CType(rm.GetObject("Jx"), Bitmap)
        End If

    End Sub

    ''' <summary>
    ''' With zu True the label reads Vzu and the ceiling, vane and temperature combos are enabled.
    ''' With zu False the label reads Vab, the combos are disabled and the ceiling is forced to NO.
    ''' If that changes the value, the ceiling change handler runs.
    ''' </summary>
    Public Sub controlAire(zu As Boolean)
        If zu Then lblVzu.Text = "Vzu" Else lblVzu.Text = "Vab"
        cmbTecho.Enabled = zu : cmbVena.Enabled = zu : cmbTemperatura.Enabled = zu
        If Not zu Then cmbTecho.SelectedValue = "NO"
    End Sub


    ''' <summary>
    ''' Both sides are upper-cased, so the match ignores case. Linear shows the BIM item, hides the
    ''' comfort, project, store and documents items, and shows the message 992 label. Trimble shows
    ''' the BIM item and the label and leaves the other items as they are. Any other value hides the
    ''' BIM item and the label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")

        Select Case TipoBIM.ToUpper()
            Case "Linear".ToUpper()
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False


                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)

            Case "Trimble".ToUpper()
                tsBIM.Visible = True

                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)

            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub

#Region "Menú"

    'Controlar la selección de menús de las distintas rejillas
    Private Sub menu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try

            ' Actions that need a model check that the table has rows and the grid has a current
            ' row. They then map the grid row index through DefaultView, so the underlying DataRow
            ' matches the row shown even when the view is sorted or filtered.
            Select Case e.ClickedItem.Name

                Case "tsBIM"
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootKGRR(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)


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
                    If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaKGRR(dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen"
                    If almacenKGRR.getAlmacen.Rows.Count > 0 Then miAlmacen()

                Case "tsDocumentos"
                    Dim frmD As New frmDocumentos("KGRR") : frmD.Show()

                Case "tsSalir"
                    Me.Close()
            End Select

        Catch ex As datos.Excepcion.clsError
            ' clsError exceptions are shown directly. Any other exception is wrapped in objError,
            ' tagged DISA, and shown the same way, so no error escapes the menu handler.
            msgError(ex)
        Catch exn As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = exn
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Collects only the direct children of pnCalculo that are mCaja controls with names starting
    ''' with "txt". It passes them to the limits form, which opens as an MDI child of this form's
    ''' parent.
    ''' </summary>
    Public Sub showlimits()

        '02.1 Preparar la recogida de datos
        Dim listTecho As New List(Of mCaja)
        For Each ctrl As Control In pnCalculo.Controls
            'El punto es que estamos eligiendo aquellos controles establecidos por defecto.
            If TypeOf ctrl Is mCaja Then
                If ctrl.Name.StartsWith("txt") Then listTecho.Add(ctrl)
            End If
        Next

        'Muestra los datos límites
        Dim dgNW As New frmLimitesNew(listTecho, "KGRR", "Z")
        dgNW.MdiParent = Me.ParentForm : dgNW.Show()

    End Sub


#End Region

    ''' <summary>
    ''' Clears the results grid, status messages, filter and the miH/miL values. It then rebuilds
    ''' the initial values and the combos before the button bar, the data view and the form limits
    ''' are refreshed.
    ''' </summary>
    Sub resetForm()
        dtModels.Clear() : dgModels.Refresh()
        msjTotal.Text = "" : msjFiltro.Text = ""

        FILTRO("", "")
        miH = 0 : miL = 0

        'Controlle de nuevo
        iniValues()
        IniCmbTipo() : IniCmbLamas() : IniCmbAire() : IniCmbTecho() : IniCmbTemperatura()


        Botonera.BontonClick(spnInicio.Tag)
        actDatos(dgModels, Nothing)
        limitesForm()

    End Sub

    'esta reenruta sale de dataGrd VR
    Private Sub InformaKGRR(l As DataRow)
        ' When codeRefresh returns False the method leaves without a message. Otherwise it opens
        ' the grille data sheet for the row.
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            'La manera de abrir el formulario, sea cual sea el tipo de rejilla
            Dim fq As Control = New frmFichaRejillaOctAK(l, "KGRR")
            fq.Show() : fq.BringToFront() : fq.Focus()
        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch exn As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exn
            msgError(objError)
        End Try
    End Sub

    ''' <summary>
    ''' Guarantees an active project first. An invalid project id is reset to 0. The user is warned
    ''' and the day's project is opened. The save is abandoned if there is still no project.
    ''' </summary>
    Private Sub GrabarLinea(Lin As DataRow)
        Try

            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then

                Dim avNw As New frmAvisoNw(SacaError("202", textosTB))
                avNw.ShowDialog()
                avNw.Dispose()

                'Despues del aviso, me ha de carga el proyecto del día.
                cosas.abreProDia(Me)

                'Sigo sin proyecto, luego salgo...
                If frmContainer.ProActID = 0 Then Exit Sub
            End If

            'AQUI MODIFICACION PARA QUE RECOJA EL CODE 24/04/2013
            Dim miFila As DataRow : miFila = dtModels.DefaultView.Item(dgModels.CurrentRow.Index).Row
            ' codeRefresh is applied to the grid's current row, while code, text and XML for the
            ' line come from Lin.
            If Not codeRefresh(miFila, _nwCode) Then Exit Sub

            'Petición de BLOQUEO de proyecto
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                ' The Finally block releases the project line lock even when the dialog or the
                ' save throws. It uses whatever value linProyecto holds at that point.
                Try
                Dim Cod As String = Lin("CODIGO")
                Dim Tex As String = Lin("TEXTO")
                'Resaltar el precio que ha fijado el usuario.
                Dim Pre As Double = IIf(linProyecto <> 0, CDbl(precio), 0)
                'Llamar al formulario
                Using frmProLin As New frmProyectoLinea(Pos1, Pos2, Cod, Tex, Observa, Unidades, Pre, False, "KGRR", Lin)
                frmProLin.ShowDialog()
                If frmProLin.estado Then

                    'Antes de que vaya lo pide, si viene de línea no nueva (linProyecto<>0) debemos avisar de que desaparecerá la puerta original.
                    If linProyecto <> 0 Then

                        ' If the user answers Yes, the original line is unlocked and linProyecto
                        ' is set to 0, so the FichaLin call below receives 0 instead of the
                        ' original line.
                        Using avNw = New frmAvisoNw(SacaError("5211", textosTB) & "?", "", frmAvisoNw.TipoAviso.Preguntar, 1)
                            avNw.ShowDialog()

                            If avNw.DialogResult = Windows.Forms.DialogResult.Yes Then
                                'Si hay cambio de producto, suprime el producto original.  No altera grid.
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto) : linProyecto = 0
                            End If
                        End Using
                    End If

                    'texto , es la descripción de la parte/variante.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, frmProLin.txtPos1.Text, frmProLin.txtPos2.Text, frmProLin.txtArticulo.Text, frmProLin.txtDescripcion.Text, frmProLin.txtUnidades.Text, frmProLin.txtPrecio.Text, "KGRR", frmProLin.txtObservaciones.Text, "", varios.filaXML(Lin), "", frmProLin.comercialXML)

                    'Si todo ha ido bien, continúo operando con el modelo actual.
                    modLineas.setLinea(linProyecto)
                    ' The saved line becomes the current one before the calling list is revised.
                    cosas.revisaLP(Me, llamado)

                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' Message 930 is shown when lockLinea returns False, and nothing is saved.
                msgError(SacaError("930", textosTB))
            End If

        Catch exq As datos.Excepcion.clsError
            ' Errors are rethrown to the caller, menu_ItemClicked, whose handlers display them.
            ' Non-clsError exceptions are first attached to objError.
            Throw exq
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try

    End Sub

    ''' <summary>
    ''' Opens the comfort form without a modal dialog and gives it focus.
    ''' </summary>
    Private Sub reLanza()

        Try
            Dim fq As Control = New frmComfort
            fq.Show() : fq.Focus()

        Catch ex As datos.Excepcion.clsError
            msgError(ex)
        Catch exn As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = exn
            msgError(objError)
        End Try
    End Sub

End Class
