' Handles the air-terminal selection screen, part of a form class. Three combo-fill routines offer
' options that depend on the selected slat type (cmbLamas) and air mode (cmbAire). Changes to the
' ceiling, temperature and jet combos run checkVar, which switches the input groups on or off,
' zeroes hidden fields and then calls checkPic to swap the diagram images. controlAire applies the
' supply/extract mode. The toolbar handler sends row actions such as saving to a project or
' opening the data sheet to helpers that act on the grid's current row.
Option Compare Text

Imports belvovia.catalogo.cosas
Imports belvovia.controles
Imports belvovia.controles.comun
Imports belvovia.datos.Aplicacion.Grupos
Imports belvovia.datos.Calculo
Imports belvovia.datos.Catalogo
Imports belvovia.datos.Excepcion
Imports belvovia.datos.Lineas
Imports belvovia.datos.Proyecto


Partial Public Class frmIBR
    Inherits frmBaseA


    ''' <summary>
    ''' Offers the cold ("F") and warm ("C") choices with localized captions and preselects "F",
    ''' which checkVar and checkPic compare against.
    ''' </summary>
    Public Sub IniCmbTemperatura()
        Try
            Dim dtpro As New List(Of cmbItems)
            dtpro.Add(New cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT())))
            dtpro.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT())))
            IniCombo(cmbTemperatura, dtpro, "F")
        Catch ex As Exception
            ' Any failure is reported through the shared error object, tagged "COMBI" so the
            ' message shows where it came from.
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Public Sub IniCmbCompuerta()
        Try
            Dim dtpro As New List(Of cmbItems)
            ' The slat test is a substring search in a comma-separated string, so "15" is found
            ' and enables the option. The 25 choice is offered for the listed slats only in mode
            ' "Z", and for all other slats only in mode "A"; otherwise just 50 and 100 remain.
            If ("08,8c,15,16".Contains(cmbLamas.SelectedValue) And cmbAire.SelectedValue = "Z") Or (Not "08,8c,15,16".Contains(cmbLamas.SelectedValue) And cmbAire.SelectedValue = "A") Then
                dtpro.Add(New cmbItems("25", ""))
            End If
            dtpro.Add(New cmbItems("50", ""))
            ' "100" is always in the list, so controlAire can rely on selecting it.
            dtpro.Add(New cmbItems("100", ""))

            IniCombo(cmbCompuerta, dtpro, "0")
        Catch ex As Exception

        End Try
    End Sub
    Public Sub IniCmbVena()
        Try
            Dim dtpro As New List(Of cmbItems)
            dtpro.Add(New cmbItems("L000", ""))
            dtpro.Add(New cmbItems("L044", ""))
            dtpro.Add(New cmbItems("L084", ""))
            ' The two longer jet options, L110 and L140, appear only for slat types 10, 15 and 16;
            ' every type gets L000, L044, L084 and LREG.
            If "10,15,16".Contains(cmbLamas.SelectedValue) Then dtpro.Add(New cmbItems("L110", ""))
            If "10,15,16".Contains(cmbLamas.SelectedValue) Then dtpro.Add(New cmbItems("L140", ""))
            dtpro.Add(New cmbItems("LREG", ""))

            IniCombo(cmbVena, dtpro, "L000")
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The ceiling and temperature combos use the same handler body, so any of the three selections
    ''' recomputes both the visible inputs and the images.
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
    Public Sub checkVar()
        Dim mx() = {"lblX", "lblX_U", "txtX", "rX"}
        Dim my() = {"lblY", "lblY_U", "txtY", "rY"}
        Dim mVmax() = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim matk() = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim mxkr() = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim mAth() = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim myH() = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim mI() = {"lblI", "txtI", "rI"}
        Dim mtv() = {"lblTv", "txtTv", "rTv"}

        ' Every group is first set to False so that only the groups chosen below for the current
        ' combination stay on; the Visible checks further down read the result of these calls.
        saCam(my, False)
        saCam(mx, False)
        saCam(mVmax, False)
        saCam(matk, False)
        saCam(mxkr, False)
        saCam(mAth, False)
        saCam(myH, False)
        saCam(mI, False)
        saCam(mtv, False)

        ' Outside mode "Z" every group stays off. For example, Z with warm and ceiling NO turns on
        ' X, Vmax, I, Tv, Ath, Y and Yh. Z with cold and ceiling SI turns on X, Vmax, I, Tv, AtK
        ' and Xkr.
        If cmbAire.SelectedValue = "Z" Then
            saCam(mx, True)
            saCam(mVmax, True)
            saCam(mI, True)
            saCam(mtv, True)
            If cmbTemperatura.SelectedValue = "F" Then
                saCam(matk, True)
                If cmbTecho.SelectedValue = "NO" Then
                    saCam(my, True)
                End If

                If cmbTecho.SelectedValue = "SI" Then
                    saCam(mxkr, True)
                End If
            Else
                saCam(mAth, True)
                If cmbTecho.SelectedValue = "NO" Then
                    saCam(my, True)
                End If

                If cmbTecho.SelectedValue = "NO" Then
                    saCam(myH, True)
                End If
            End If

        End If

        ' A hidden box is reset to zero (one decimal; Vmax and Tv use two) so no earlier value is
        ' kept. A visible box has its change handler called directly so its current text is
        ' processed again under the new combination.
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

    Public Sub checkPic()
        ' Starts from the four "x" variants and then, in mode "Z", replaces exactly one of them
        ' according to the ceiling and temperature pair. For example, SI with cold shows "A", and
        ' NO with warm shows "D".
        picA.Image = CType(rm.GetObject("Ax"), System.Drawing.Bitmap)
        picB.Image = CType(rm.GetObject("Bx"), System.Drawing.Bitmap)
        picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
        picJ.Image = CType(rm.GetObject("Jx"), System.Drawing.Bitmap)

        If cmbAire.SelectedValue = "Z" Then
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "F" Then picA.Image = CType(rm.GetObject("A"), System.Drawing.Bitmap)
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "F" Then picJ.Image = CType(rm.GetObject("J"), System.Drawing.Bitmap)
            If cmbTecho.SelectedValue = "SI" And cmbTemperatura.SelectedValue = "C" Then picB.Image = CType(rm.GetObject("B"), System.Drawing.Bitmap)
            If cmbTecho.SelectedValue = "NO" And cmbTemperatura.SelectedValue = "C" Then picD.Image = CType(rm.GetObject("D"), System.Drawing.Bitmap)
        Else
            ' Outside "Z" the same four default images set above are loaded again, so no
            ' highlighted image remains.
            picA.Image = CType(rm.GetObject("Ax"), System.Drawing.Bitmap)
            picB.Image = CType(rm.GetObject("Bx"), System.Drawing.Bitmap)
            picD.Image = CType(rm.GetObject("Dx"), System.Drawing.Bitmap)
            picJ.Image = CType(rm.GetObject("Jx"), System.Drawing.Bitmap)
        End If


    End Sub
    ''' <summary>
    ''' True means supply air: the speed label reads "Vzu" and the ceiling, jet and temperature
    ''' combos are enabled; False shows "Vab" and disables them.
    ''' </summary>
    Public Sub controlAire(zu As Boolean)
        If zu Then lblVzu.Text = "Vzu" Else lblVzu.Text = "Vab"
        cmbTecho.Enabled = (zu)
        cmbVena.Enabled = (zu)
        cmbTemperatura.Enabled = (zu)

        ' The SSK panel and the Vk field are hidden and Vk is zeroed first, so a mode switch never
        ' leaves them showing from the previous slat type.
        pnSSK.Visible = False
        txtVk.Visible = False
        lblVk.Visible = False
        lblVkU.Visible = False
        txtVk.Text = 0.ToString("#0.0")

        If zu Then
            ' For the listed slat types in supply mode, the panel appears, the damper is set to
            ' 100 and Vk starts at 3.0 and is shown.
            If "08,8c,15,16".Contains(cmbLamas.SelectedValue) Then

                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
                txtVk.Text = 3.ToString("#0.0")
                txtVk.Visible = True
                lblVk.Visible = True
                lblVkU.Visible = True
            End If
        Else
            ' Extract mode forces the ceiling to "NO"; this can fire cmbTecho's change handler and
            ' so rerun checkVar and checkPic.
            cmbTecho.SelectedValue = "NO"
            If "08,8c,15,16".Contains(cmbLamas.SelectedValue) Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"


            End If
        End If

    End Sub
    ''' <summary>
    ''' The argument is upper-cased before it is compared, so "linear" and "LINEAR" both select the
    ''' Linear layout. An empty or unknown value hides the BIM entry and its label.
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional TipoBIM As String = "")
        ' si el form tiene en el menu para exportar a BIM
        Dim miTipoBIM As String = TipoBIM.ToUpper
        If miTipoBIM = "Linear".ToUpper Then
            ' tsMenuBIM "linear
            tsBIM.Visible = True
            ' Only the Linear layout hides the comfort, project, store and documents entries;
            ' Trimble leaves them as they are.
            tsConfor.Visible = False
            tsProyecto.Visible = False
            tsAlmacen.Visible = False
            tsDocumentos.Visible = False
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)
        ElseIf miTipoBIM = "Trimble".ToUpper Then
            ' tsMenuBIM trimble
            tsBIM.Visible = True
            lblBIMPlenum.Visible = True
            lblBIMPlenum.Text = SacaError("992", textosTB)
        Else
            tsBIM.Visible = False
            lblBIMPlenum.Visible = False
        End If
    End Sub
    Private Sub menu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM"
                    ' Row actions run only when the table has rows. They read the DefaultView row
                    ' at the grid's current index, so sorting or filtering still maps to the
                    ' matching data row.
                    If dtModels.Rows.Count > 0 Then shootIBR(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 Then GrabarLinea(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsFicha"
                    If dtModels.Rows.Count > 0 Then InformaIBR(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenIBR.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim FDo As New frmDocumentos("IB-R")
                    FDo.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch exErr As clsError
            msgError(exErr)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub

    Public Sub showlimits()
        Dim controles As New List(Of mCaja)
        ' Only direct children of pnCalculo are scanned, so mCaja boxes inside nested containers
        ' are not passed to the limits window.
        For Each item As Control In pnCalculo.Controls
            If TypeOf item Is mCaja Then
                If item.Name.StartsWith("txt") Then controles.Add(CType(item, mCaja))
            End If
        Next

        Dim Flim As New frmLimitesNew(controles, "IBR", "Z")
        Flim.MdiParent = Me.ParentForm
        Flim.Show()
    End Sub


    Public Sub resetForm()
        ' Clears results and filters and zeroes miH and miL before the combos are refilled, then
        ' replays the start button and refreshes the grid and limits.
        dtModels.Clear()
        dgModels.Refresh()
        msjTotal.Text = ""
        msjFiltro.Text = ""
        FILTRO("", "")
        miH = 0
        miL = 0
        iniValues()
        IniCmbTipo()
        IniCmbEjecucion()
        IniCmbLamas()
        IniCmbAire()
        IniCmbTecho()
        IniCmbTemperatura()

        Botonera.BontonClick(spnInicio.Tag)

        actDatos(dgModels, Nothing)
        limitesForm()
    End Sub
    Private Sub InformaIBR(l As DataRow)
        Try
            ' The data sheet opens only if codeRefresh accepts the row.
            If Not codeRefresh(l, _nwCode) Then
                Return
            End If
            Dim ficha As Control = New frmFichaRejillaOctAK(l, "IB-R")
            ficha.Show()
            ficha.BringToFront()
            ficha.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub


    Private Sub GrabarLinea(Lin As DataRow)
        Try
            ' A stale or invalid active project ID is treated as none. The user is warned and may
            ' open a project; if the ID is still 0 afterwards, nothing is saved.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then
                frmContainer.ProActID = 0
            End If
            If frmContainer.ProActID = 0 Then
                Dim dlg As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                dlg.ShowDialog()
                dlg.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then
                    Return
                End If
            End If

            Dim est As Boolean

            ' codeRefresh checks the row at the grid's current position, while the line data below
            ' comes from Lin.
            Dim l As DataRow = dtModels.DefaultView(dgModels.CurrentRow.Index).Row
            If Not codeRefresh(l, _nwCode) Then Return


            ' The line is edited only if lockLinea succeeds; the Finally block releases the lock
            ' on every path out of the dialog, including exceptions.
            est = modLineas.lockLinea(frmContainer.ProActID, linProyecto)
            If est Then
                Try
                Dim cod = Lin.Item("CODIGO")
                Dim Txt = Lin.Item("TEXTO")
                ' An existing line (linProyecto not 0) starts with the form's price; a new line
                ' starts at 0.
                Dim pP = IIf(linProyecto <> 0, CType(precio, Double), 0)
                Using Flin As New frmProyectoLinea(Pos1, Pos2, cod, Txt, Observa, Unidades, pP, False, "IBR", Lin)
                Flin.ShowDialog()
                If Flin.estado Then
                    If linProyecto <> 0 Then
                        Using dlg As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            dlg.ShowDialog()
                            ' Answering Yes unlocks the existing line and sets linProyecto to 0,
                            ' so FichaLin receives 0 instead of that line number.
                            If dlg.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, Flin.txtPos1.Text, Flin.txtPos2.Text, Flin.txtArticulo.Text, Flin.txtDescripcion.Text, _
                    Flin.txtUnidades.Text, Flin.txtPrecio.Text, "IB-R", Flin.txtObservaciones.Text, "", filaXML(Lin), "", Flin.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                ' Unlocks whatever line number linProyecto holds at this point, which may have
                ' changed during the save.
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If
        Catch ex As clsError
            ' Errors are rethrown rather than shown, so the toolbar handler displays them.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    Private Sub reLanza()
        Try
            ' Opens the comfort form as a separate window; failures are shown with the
            ' "Configurador" tag.
            Dim ficha As Control = New frmComfort()

            ficha.Show()
            ficha.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
