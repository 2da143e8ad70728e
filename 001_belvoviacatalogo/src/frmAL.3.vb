' Builds and reacts to the option combos of the AL calculation form. The combo builders fill the
' projection, damper and vena lists from the current air and lamas choices. checkVar and checkPic
' then show only the input fields and diagrams that match the air, temperature and ceiling
' choices. The toolbar handler dispatches to calculation, reset, filter, limits, data sheet,
' comfort and project actions, and most of these act on the grid row selected through the table's
' default view. Option Compare Text makes the = and Select Case tests on combo values
' case-insensitive.
Option Compare Text

Imports AutoMapper
Imports BELVOVIA.Calculators.Enums
Imports BELVOVIA.Calculators.Extensions
Imports BELVOVIA.Calculators.SoldeVo
Imports BELVOVIA.Calculators.SLDTO.PIM
Imports BELVOVIA.Calculators.SLDTO.OctAK
Imports BELVOVIA.Calculators.Works
Imports BELVOVIA.Reports.Catalogo

Partial Public Class frmAL
    Inherits belvovia.controles.frmBaseA




#Region "Cambios de elementos"

    ''' <summary>
    ''' Offers a single projection item, and the default passed to IniCombo repeats the same test so
    ''' it names that item. Air "Z" with lamas 05, 06, 15 or 16 gives "C"; anything else gives "R".
    ''' For example, air Z with lamas 15 gives C, while air Z with lamas 11 gives R. Membership is a
    ''' substring test on the comma-joined list. Any exception, such as Contains receiving Nothing
    ''' when no lamas is selected, is swallowed and IniCombo is not reached.
    ''' </summary>
    Sub IniCmbProyeccion()
        Try
            Dim DS As New List(Of controles.comun.cmbItems)
            If cmbAire.SelectedValue = "Z" And "05,06,15,16".Contains(cmbLamas.SelectedValue) Then
                DS.Add(New controles.comun.cmbItems("C", IdiomaObj("btnCvena", idiomaForm.getListadoDT)))
            Else
                DS.Add(New controles.comun.cmbItems("R", IdiomaObj("btnRvena", idiomaForm.getListadoDT)))
            End If
            IniCombo(cmbProyeccion, DS, If(cmbAire.SelectedValue = "Z" And "05,06,15,16".Contains(cmbLamas.SelectedValue), "C", "R"))
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Openings 50 and 100 are always listed, and 25 is added only for air "Z". The default passed
    ''' is "0", which is not among the items. Exceptions are swallowed.
    ''' </summary>
    Sub IniCmbCompuerta()
        Try
            Dim DS As New List(Of controles.comun.cmbItems)
            If cmbAire.SelectedValue = "Z" Then
                DS.Add(New controles.comun.cmbItems("25", ""))
            End If
            DS.Add(New controles.comun.cmbItems("50", ""))
            DS.Add(New controles.comun.cmbItems("100", ""))
            IniCombo(cmbCompuerta, DS, "0")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' L000, L044, L084 and LREG are always offered. L110 and L140 are inserted before LREG only
    ''' for lamas 11, 12, 15 or 16, so LREG stays last.
    ''' </summary>
    Sub IniCmbVena()
        Try
            Dim DS As New List(Of controles.comun.cmbItems)
            DS.Add(New controles.comun.cmbItems("L000", ""))
            DS.Add(New controles.comun.cmbItems("L044", ""))
            DS.Add(New controles.comun.cmbItems("L084", ""))
            If "11,12,15,16".Contains(cmbLamas.SelectedValue) Then DS.Add(New controles.comun.cmbItems("L110", ""))
            If "11,12,15,16".Contains(cmbLamas.SelectedValue) Then DS.Add(New controles.comun.cmbItems("L140", ""))
            DS.Add(New controles.comun.cmbItems("LREG", ""))
            IniCombo(cmbVena, DS, "L000")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The vena, ceiling and temperature handlers all refresh the fields and diagrams. checkVar
    ''' already ends with checkPic, so checkPic runs twice per change.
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
    ''' Every group is hidden first and then revealed from the current state, so nothing stays
    ''' visible from an earlier choice. For example, air Z with temperature F and ceiling SI shows
    ''' X, Vmax, I, Tv, AtK and Xkr, while Y, AtH and YH stay hidden. Any air other than Z leaves
    ''' every group hidden.
    ''' </summary>
    Sub checkVar()

        Dim x() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim y() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim Vmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim AtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim xKR() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim AtH() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim YH() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim I() As String = {"lblI", "txtI", "rI"}
        Dim TV() As String = {"lblTv", "txtTv", "rTv"}

        saCam(y, False)
        saCam(x, False)
        saCam(Vmax, False)
        saCam(AtK, False)
        saCam(xKR, False)
        saCam(AtH, False)
        saCam(YH, False)
        saCam(I, False)
        saCam(TV, False)

        If cmbAire.SelectedValue = "Z" Then
            saCam(x, True)
            saCam(Vmax, True)
            saCam(I, True)
            saCam(TV, True)
            ' Temperature F shows AtK, plus Y without a ceiling or Xkr with one. Any other
            ' temperature shows AtH, plus Y and YH without a ceiling. A ceiling value other than
            ' SI or NO adds neither.
            If cmbTemperatura.SelectedValue = "F" Then
                saCam(AtK, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(y, True)
                If cmbTecho.SelectedValue = "SI" Then saCam(xKR, True)
            Else
                saCam(AtH, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(y, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(YH, True)
            End If
        End If


        ' Hidden boxes are reset to zero in their display format, such as "0.0", or "0.00" for
        ' Vmax and Tv, using the current culture's decimal separator, so hidden quantities carry
        ' no stale value. Visible boxes are passed through txt_TextChanged again.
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

        checkPic()

    End Sub

    ''' <summary>
    ''' All four diagrams start from their "x" images. For air Z, at most one is swapped to its
    ''' plain image: SI/F gives A, NO/F gives J, SI/C gives B and NO/C gives D. For example, Z with
    ''' NO and C loads D and leaves the other three on x images.
    ''' </summary>
    Sub checkPic()

        picA.Image = CType(rm.GetObject("Ax"), Drawing.Bitmap)
        picB.Image = CType(rm.GetObject("Bx"), Drawing.Bitmap)
        picD.Image = CType(rm.GetObject("Dx"), Drawing.Bitmap)
        picJ.Image = CType(rm.GetObject("Jx"), Drawing.Bitmap)

        If cmbAire.SelectedValue = "Z" Then
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "F" Then
                picA.Image = CType(rm.GetObject("A"), Drawing.Bitmap)
            End If
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "F" Then
                picJ.Image = CType(rm.GetObject("J"), Drawing.Bitmap)
            End If
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "C" Then
                picB.Image = CType(rm.GetObject("B"), Drawing.Bitmap)
            End If
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "C" Then
                picD.Image = CType(rm.GetObject("D"), Drawing.Bitmap)
            End If
        Else
            picA.Image = CType(rm.GetObject("Ax"), Drawing.Bitmap)
            picB.Image = CType(rm.GetObject("Bx"), Drawing.Bitmap)
            picD.Image = CType(rm.GetObject("Dx"), Drawing.Bitmap)
            picJ.Image = CType(rm.GetObject("Jx"), Drawing.Bitmap)
        End If

    End Sub

    ''' <summary>
    ''' True labels the velocity Vzu and enables the ceiling, vena and temperature combos; false
    ''' labels it Vab and disables them. The SSK panel and Vk are hidden, with Vk set to 0.0, before
    ''' the branches run, so only the branches can show them again.
    ''' </summary>
    Sub controlAire(ByVal zu As Boolean)

        If zu Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"
        End If

        cmbTecho.Enabled = zu
        cmbVena.Enabled = zu
        cmbTemperatura.Enabled = zu

        pnSSK.Visible = False
        txtVk.Text = 0.ToString("#0.0")
        txtVk.Visible = False
        lblVk.Visible = False
        lblVkU.Visible = False
        If zu Then

            ' With zu true and lamas 05, 06, 15 or 16, the SSK panel shows, compuerta is forced to
            ' 100 and Vk becomes a visible 3.0.
            If "05,06,15,16".Contains(cmbLamas.SelectedValue) Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
                txtVk.Text = 3.ToString("#0.0")
                txtVk.Visible = True
                lblVk.Visible = True
                lblVkU.Visible = True
            End If
        Else
            ' With zu false, ceiling is forced to NO and projection to R. The listed lamas still
            ' get the SSK panel and compuerta 100, but Vk stays hidden at 0.0. Changing cmbTecho
            ' here can raise its handler, which re-runs checkVar.
            cmbTecho.SelectedValue = "NO"
            cmbProyeccion.SelectedValue = "R"
            If "05,06,15,16".Contains(cmbLamas.SelectedValue) Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
            End If
        End If

    End Sub


    ''' <summary>
    ''' TipoBIM is matched case-insensitively. Linear shows tsBIM and message 992, and hides
    ''' tsConfor, tsProyecto, tsAlmacen and tsDocumentos. Trimble shows tsBIM and the message but
    ''' leaves those buttons as they were. Anything else, including the empty default, hides only
    ''' tsBIM and the message.
    ''' </summary>
    Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")

        Select Case TipoBIM.ToUpper()
            Case "Linear".ToUpper : tsBIM.Visible = True : tsConfor.Visible = False : tsProyecto.Visible = False : tsAlmacen.Visible = False : tsDocumentos.Visible = False : lblBIMPlenum.Visible = True : lblBIMPlenum.Text = SacaError("992", textosTB)
            Case "Trimble".ToUpper : tsBIM.Visible = True : lblBIMPlenum.Visible = True : lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else : tsBIM.Visible = False : lblBIMPlenum.Visible = False
        End Select

    End Sub

#End Region

#Region "Botonera"

    ''' <summary>
    ''' Dispatches on the clicked item's Name. The BIM, project and data sheet actions need table
    ''' rows and a current grid row. That row is read through DefaultView at the grid index, so it
    ''' follows the view's sort and filter rather than table order. clsError is shown as thrown, and
    ''' any other exception, including those GrabarLinea rethrows, is wrapped in objError tagged
    ''' "DISA".
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked

        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then shootAL(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsInfo" : showlimits()

                Case "tsCalculo" : Calcula()

                Case "tsReset" : resetForm()

                Case "tsFiltroSi" : FiltroSi()

                Case "tsFiltroNo" : FILTRO("", "")

                Case "tsConfor" : reLanza()

                Case "tsProyecto" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsFicha" : If dtModels.Rows.Count > 0 AndAlso dgModels.CurrentRow IsNot Nothing Then InformaAL(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)

                Case "tsAlmacen" : If almacenAL.getAlmacen.Rows.Count > 0 Then miAlmacen()

                Case "tsDocumentos" : Dim fD As New frmDocumentos("AL") : fD.Show()

                Case "tsSalir" : Me.Close()

            End Select
        Catch errSc As belvovia.datos.Excepcion.clsError
            msgError(errSc)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

    ''' <summary>
    ''' Collects only direct children of pnCalculo that are mCaja with a name starting "txt"; nested
    ''' containers are not searched. The limits form opens as a child of this form's MDI parent.
    ''' </summary>
    Sub showlimits()

        Dim Texts As New List(Of controles.mCaja)

        For Each ctrl As Control In pnCalculo.Controls
            If TypeOf ctrl Is controles.mCaja AndAlso ctrl.Name.StartsWith("txt") Then Texts.Add(CType(ctrl, controles.mCaja))
        Next
        Dim lim As New frmLimitesNew(Texts, "AL", "Z") With {.MdiParent = Me.ParentForm}
        lim.Show()

    End Sub

    ''' <summary>
    ''' Clears results and filter, zeroes miH and miL, and reloads default values. It then rebuilds
    ''' the type, lamas, air and temperature combos before clicking the start button and refreshing
    ''' data and limits.
    ''' </summary>
    Sub resetForm()

        dtModels.Clear() : dgModels.Refresh()
        msjTotal.Text = "" : msjFiltro.Text = "" : FILTRO("", "")
        miH = 0 : miL = 0
        iniValues()
        IniCmbTipo() : IniCmbLamas() : IniCmbAire() : IniCmbTemperatura()
        Botonera.BontonClick(spnInicio.Tag) : actDatos(dgModels, Nothing) : limitesForm()
    End Sub

    ''' <summary>
    ''' The data sheet opens only if codeRefresh accepts the row against _nwCode. Errors are
    ''' reported here rather than rethrown.
    ''' </summary>
    Private Sub InformaAL(ByVal l As DataRow)

        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            Dim iniRejilla As New BELVOVIA.Calculators.SLDTO.GIT.Rejilla_DTO
            Dim enviaFicha = New Reports.Products.DTO.GitDataSheetDTO
            Mapper.Map(Of Reports.Products.DTO.GitDataSheetDTO)(iniRejilla)
            Dim f As Control = New frmFichaRejillaOctAK(l, "AL")
            f.Show() : f.BringToFront() : f.Focus()

        Catch errSc As belvovia.datos.Excepcion.clsError
            msgError(errSc)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

#End Region

#Region "Proyectos"

    ''' <summary>
    ''' When no project is open, message 202 is shown and a project dialog is opened. The method
    ''' stops if still no project is active. Errors are rethrown for menu_ItemClicked to report.
    ''' </summary>
    Private Sub GrabarLinea(ByVal Lin As DataRow)

        Try
            'si proyecto no abierto             
            If Not (modProyecto.okProyecto(frmContainer.ProActID)) Then frmContainer.ProActID = 0

            If frmContainer.ProActID = 0 Then
                Dim fSN As New controles.frmAvisoNw(SacaError("202", textosTB), "", controles.frmAvisoNw.TipoAviso.Informacion, 1, Nothing)
                fSN.ShowDialog() : fSN.Dispose()
                cosas.abreProDia(Me) : If frmContainer.ProActID = 0 Then Exit Sub
            End If

            ' codeRefresh checks the grid's current row, while the saved code and text come from
            ' Lin. From the menu both refer to the same row.
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Exit Sub

            'bloqueo + alta 
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                ' Reached only after lockLinea succeeds. The Finally below unlocks using whatever
                ' linProyecto holds at that point.
                Try

                'si des-reserva
                Dim code As String = Lin("CODIGO") : Dim texto As String = Lin("TEXTO")
                ' Price is carried over only when linProyecto is nonzero, otherwise it is 0. IIf
                ' evaluates CDbl(precio) in both cases.
                Dim preci As Double = IIf(linProyecto, CDbl(precio), 0)
                Using f As New frmProyectoLinea(Pos1, Pos2, code, texto, Observa, Unidades, preci, False, "AL", Lin)
                f.ShowDialog()

                ' Nothing is saved unless the line dialog reports f.estado true.
                If f.estado Then

                    'portapapeles
                    If linProyecto Then
                        Using aviso As New controles.frmAvisoNw(SacaError("5211", textosTB) & "?", "", controles.frmAvisoNw.TipoAviso.Preguntar, 1, Nothing)
                            aviso.ShowDialog()
                            If aviso.DialogResult = Windows.Forms.DialogResult.Yes Then
                                ' A yes answer to message 5211 unlocks the line and sets
                                ' linProyecto to 0. FichaLin, setLinea and the Finally unlock then
                                ' all receive 0 as the line id.
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto) : linProyecto = 0
                            End If
                        End Using
                    End If

                    'ficha
                    '                           (Id, ID proyecto, Pos1, Pos2, Texto, descri, Cantidad, Precio, Tipo, Texto libre, Nombre estancia, codigo)
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, f.txtPos1.Text, f.txtPos2.Text, f.txtArticulo.Text, _
                                       f.txtDescripcion.Text, f.txtUnidades.Text, f.txtPrecio.Text, "AL", f.txtObservaciones.Text, _
                                       "", varios.filaXML(Lin), "", f.comercialXML)


                    'recargo
                    modLineas.setLinea(linProyecto)
                    'proyecto 
                    cosas.revisaLP(Me, llamado)
                End If

                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                ' Message 930 is shown when the line lock cannot be taken.
                msgError(SacaError("930", textosTB))
            End If

        Catch errSc As belvovia.datos.Excepcion.clsError
            Throw errSc
        Catch ex As Exception
            objError.Excepcion = ex : Throw objError
        End Try
    End Sub
#End Region

#Region "comfort"

    ''' <summary>
    ''' Opens the comfort form without blocking. Errors are reported here rather than rethrown.
    ''' </summary>
    Private Sub reLanza()

        Try
            Dim f As Control = New frmComfort()
            f.Show() : f.Focus()

        Catch errSc As belvovia.datos.Excepcion.clsError
            msgError(errSc)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try

    End Sub

#End Region
End Class
