' Sets up the option combos of this grille-selection form and keeps its input fields and diagrams
' in line with the air, ceiling, temperature and slat choices. It also dispatches the toolbar
' commands. A combo change flows through checkVar and checkPic, which read the current combo
' values. controlAire reacts to the air mode by switching dependent combos and the Vk field. With
' Option Compare Text, string "=" tests and Select Case here ignore case, but String.Contains
' calls stay case-sensitive.
Option Compare Text

Imports belvovia.controles.comun
Imports belvovia.controles
Imports belvovia.datos
Imports belvovia.datos.Aplicacion
Imports belvovia.datos.Excepcion
Imports belvovia.calculadoras

Partial Public Class frmIBQ
    Inherits frmBaseA
    'Variables de uso comun

    Public Sub IniCmbTemperatura()
        ' Offers "F" and "C" with captions taken from the form's language table and passes "F" as
        ' the initial value. While "F" stays selected, checkVar uses its AtK branch.
        Try
            Dim items As New List(Of cmbItems)
            items.Add(New cmbItems("F", IdiomaObj("btnFrio", idiomaForm.getListadoDT)))
            items.Add(New cmbItems("C", IdiomaObj("btnCalor", idiomaForm.getListadoDT)))
            frmBaseA.IniCombo(cmbTemperatura, items, "F")
        Catch ex As Exception
            ' Errors go through the shared objError with a tag and are not rethrown, so a failed
            ' combo setup leaves the form usable.
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' The "25" entry exists only for two pairings: slats in the 08/8c/15/16 list with air "Z", or
    ''' slats outside it with air "A". For example, slats "15" with air "Z" give 25, 50, 100, while
    ''' slats "15" with air "A" give only 50, 100.
    ''' </summary>
    Public Sub IniCmbCompuerta()
        Try
            Dim items As New List(Of cmbItems)
            ' Membership is a substring test on the comma list, and VB's And/Or evaluate both
            ' sides. The list must be re-read from cmbLamas and cmbAire whenever either changes.
            If ("08,8c,15,16".Contains(cmbLamas.SelectedValue) And cmbAire.SelectedValue = "Z") _
               Or (Not "08,8c,15,16".Contains(cmbLamas.SelectedValue) And cmbAire.SelectedValue = "A") Then
                items.Add(New cmbItems("25", ""))
            End If
            items.Add(New cmbItems("50", ""))
            items.Add(New cmbItems("100", ""))
            frmBaseA.IniCombo(cmbCompuerta, items, "0")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Every slat value gets L000, L044, L084 and LREG. Only slats 10, 11, 15 or 16 add L110 and
    ''' L140 between them, so slats "08" yield four entries and slats "11" yield six.
    ''' </summary>
    Public Sub IniCmbVena()
        Try
            Dim items As New List(Of cmbItems)
            items.Add(New cmbItems("L000", ""))
            items.Add(New cmbItems("L044", ""))
            items.Add(New cmbItems("L084", ""))
            If "10,11,15,16".Contains(cmbLamas.SelectedValue) Then items.Add(New cmbItems("L110", ""))
            If "10,11,15,16".Contains(cmbLamas.SelectedValue) Then items.Add(New cmbItems("L140", ""))
            items.Add(New cmbItems("LREG", ""))
            frmBaseA.IniCombo(cmbVena, items, "L000")
        Catch ex As Exception
            objError.MsgAnexo = "COMBI"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Each of these three handlers reruns checkVar and then checkPic. checkVar already ends with
    ''' checkPic, so the diagrams are set twice per change.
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
        Dim aX() As String = {"lblX", "lblX_U", "txtX", "rX"}
        Dim aY() As String = {"lblY", "lblY_U", "txtY", "rY"}
        Dim aVmax() As String = {"lblVmax", "lblVmax_U", "txtVmax", "rVmax"}
        Dim aAtK() As String = {"lblAtK", "lblAtK_U", "txtAtK", "rAtK"}
        Dim aXkr() As String = {"lblXkr", "lblXkr_U", "txtXkr", "rXkr"}
        Dim aAtH() As String = {"lblAth", "lblAth_U", "txtAth", "rAth"}
        Dim aYh() As String = {"lblYh", "lblYh_U", "txtYh", "rYh"}
        Dim aI() As String = {"lblI", "txtI", "rI"}
        Dim aTv() As String = {"lblTv", "txtTv", "rTv"}
        saCam(aY, False)
        saCam(aX, False)
        saCam(aVmax, False)
        saCam(aAtK, False)
        saCam(aXkr, False)
        saCam(aAtH, False)
        saCam(aYh, False)
        saCam(aI, False)
        saCam(aTv, False)
        'Parametros solo para aire proceso
        If cmbAire.SelectedValue = "Z" Then
            'Caracteristicas
            'X
            saCam(aX, True)
            'Vmax
            saCam(aVmax, True)
            saCam(aI, True)
            saCam(aTv, True)
            ' Worked cases: "F" with ceiling "NO" adds AtK and Y, while "F" with "SI" adds AtK and
            ' Xkr. "C" with "NO" adds AtH, Y and Yh, while "C" with "SI" adds only AtH.
            If cmbTemperatura.SelectedValue = "F" Then
                'Atk
                saCam(aAtK, True)
                'Y
                If cmbTecho.SelectedValue = "NO" Then saCam(aY, True)
                'Xkr
                If cmbTecho.SelectedValue = "SI" Then saCam(aXkr, True)
            Else
                'Ath
                saCam(aAtH, True)
                'Y
                If cmbTecho.SelectedValue = "NO" Then saCam(aY, True)
                If cmbTecho.SelectedValue = "NO" Then saCam(aYh, True)
            End If
        End If
        ' A hidden field is written as zero so that later calculations read 0 and not a stale
        ' value. Its format uses the current culture's decimal separator. A visible field has its
        ' TextChanged handling replayed on its own current text.
        If txtX.Visible = False Then
            txtX.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtX, EventArgs.Empty)
        End If
        If txtY.Visible = False Then
            txtY.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtY, EventArgs.Empty)
        End If
        If txtVMAX.Visible = False Then
            ' Vmax and Tv use two decimals ("#0.00"); the other fields use one.
            txtVMAX.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtVMAX, EventArgs.Empty)
        End If
        If txtATK.Visible = False Then
            txtATK.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATK, EventArgs.Empty)
        End If
        If txtXKR.Visible = False Then
            txtXKR.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtXKR, EventArgs.Empty)
        End If
        If txtATH.Visible = False Then
            txtATH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtATH, EventArgs.Empty)
        End If
        If txtYH.Visible = False Then
            txtYH.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtYH, EventArgs.Empty)
        End If
        If txtI.Visible = False Then
            txtI.Text = 0.ToString("#0.0")
        Else
            txt_TextChanged(txtI, EventArgs.Empty)
        End If
        If txtTV.Visible = False Then
            txtTV.Text = 0.ToString("#0.00")
        Else
            txt_TextChanged(txtTV, EventArgs.Empty)
        End If
        checkPic()
    End Sub
    ''' <summary>
    ''' All four diagrams start from their "x" resource. With air "Z", exactly one is swapped for
    ''' its plain resource: SI+F sets A, NO+F sets J, SI+C sets B and NO+C sets D. Any other ceiling
    ''' or temperature value leaves all four unchanged.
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
    ''' zu True labels the flow "Vzu" and enables ceiling, vena and temperature; False labels it
    ''' "Vab" and disables them.
    ''' </summary>
    Public Sub controlAire(ByVal zu As Boolean)
        If (zu) Then
            lblVzu.Text = "Vzu"
        Else
            lblVzu.Text = "Vab"
        End If
        cmbTecho.Enabled = zu
        cmbVena.Enabled = zu
        cmbTemperatura.Enabled = zu
        ' The SSK panel and Vk field are hidden and Vk zeroed first. This means switching to slats
        ' outside the list clears whatever a previous call showed.
        pnSSK.Visible = False
        txtVk.Visible = False
        lblVk.Visible = False
        lblVkU.Visible = False
        txtVk.Text = 0.ToString("#0.0")
        If zu Then
            ' For slats 08/8c/15/16 the damper is forced to "100" and the panel shown. In "Vzu"
            ' mode, Vk also appears preset to 3.0.
            If "08,8c,15,16".Contains(cmbLamas.SelectedValue) Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
                txtVk.Text = 3.ToString("#0.0")
                txtVk.Visible = True
                lblVk.Visible = True
                lblVkU.Visible = True
            End If
        Else
            ' Forcing ceiling "NO" can raise cmbTecho_SelectedValueChanged and so rerun checkVar
            ' and checkPic.
            cmbTecho.SelectedValue = "NO"
            If "08,8c,15,16".Contains(cmbLamas.SelectedValue) Then
                pnSSK.Visible = True
                cmbCompuerta.SelectedValue = "100"
            End If
        End If
    End Sub
    ''' <summary>
    ''' The argument is upper-cased, and an omitted argument falls to Case Else, hiding the BIM
    ''' button and label. "Linear" shows BIM and also hides five other toolbar items, whereas
    ''' "Trimble" shows BIM without hiding anything. Both set the plenum label to message "992".
    ''' </summary>
    Public Sub tsMenuBIMCheck(Optional ByVal TipoBIM As String = "")
        Dim miTexto As String = TipoBIM.ToUpper
        Select Case miTexto
            Case "Linear".ToUpper
                tsBIM.Visible = True
                tsConfor.Visible = False
                tsProyecto.Visible = False
                tsAlmacen.Visible = False
                tsDocumentos.Visible = False
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case "Trimble".ToUpper
                tsBIM.Visible = True
                lblBIMPlenum.Visible = True
                lblBIMPlenum.Text = SacaError("992", textosTB)
            Case Else
                tsBIM.Visible = False
                lblBIMPlenum.Visible = False
        End Select
    End Sub
    ''' <summary>
    ''' Dispatches by the clicked item's name. Row actions map the grid's current index through
    ''' DefaultView so the row matches the grid's sorting and filtering. The guard checks only that
    ''' dtModels has rows.
    ''' </summary>
    Private Sub menu_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles tsMenu.ItemClicked
        Try
            Select Case e.ClickedItem.Name
                Case "tsBIM" 'Exportar 3D
                    ' GrabarLinea rethrows, so its errors reach these Catch blocks. A clsError is
                    ' shown as is, and any other exception is wrapped in objError tagged "DISA".
                    If dtModels.Rows.Count > 0 Then shootIBQ(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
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
                    If dtModels.Rows.Count > 0 Then InformaIBQ(dtModels.DefaultView(dgModels.CurrentRow.Index).Row)
                Case "tsAlmacen"
                    If almacenIBQ.getAlmacen.Rows.Count > 0 Then miAlmacen()
                Case "tsDocumentos"
                    Dim miDocumentos As New frmDocumentos("IB-Q")
                    miDocumentos.Show()
                Case "tsSalir"
                    Me.Close()
            End Select
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "DISA"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    ''' <summary>
    ''' Only direct children of pnCalculo are scanned; an mCaja whose name starts with "txt" is
    ''' passed on. The limits window is opened as a child of this form's parent MDI form with the
    ''' keys "IBQ" and "Z".
    ''' </summary>
    Public Sub showlimits()
        Dim listaBloquear As New List(Of mCaja)
        For Each ctl As Control In pnCalculo.Controls
            If TypeOf ctl Is mCaja AndAlso ctl.Name.StartsWith("txt") Then listaBloquear.Add(CType(ctl, mCaja))
        Next
        Dim infoLimites As New frmLimitesNew(listaBloquear, "IBQ", "Z")
        infoLimites.MdiParent = Me.ParentForm
        infoLimites.Show()
    End Sub
    ''' <summary>
    ''' Clears results and filter texts, zeroes miH and miL, and reinitialises values and combos.
    ''' Air is set before ceiling and temperature. After that, the start button is clicked, the grid
    ''' data refreshed and the form limits applied.
    ''' </summary>
    Public Sub resetForm()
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
    ''' <summary>
    ''' Nothing opens when codeRefresh returns False. Otherwise a non-modal data-sheet window is
    ''' created for the row with key "IB-Q".
    ''' </summary>
    Private Sub InformaIBQ(ByVal l As DataRow)
        Try
            If Not codeRefresh(l, _nwCode) Then Exit Sub
            Dim frmFichaRejillaOctAK As Form = New frmFichaRejillaOctAK(l, "IB-Q")
            frmFichaRejillaOctAK.Show()
            frmFichaRejillaOctAK.BringToFront()
            frmFichaRejillaOctAK.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
    Private Sub GrabarLinea(ByVal Lin As DataRow)
        Dim miDataGridLinea As DataRow
        Try
            ' An active project that fails okProyecto is dropped. With none active, the user is
            ' warned with message "202" and the project dialog is opened, and the save stops if
            ' still no project was chosen.
            If Not modProyecto.okProyecto(frmContainer.ProActID) Then frmContainer.ProActID = 0
            If frmContainer.ProActID = 0 Then
                Dim miAviso As New frmAvisoNw(SacaError("202", textosTB), "", 0, 1, Nothing)
                miAviso.ShowDialog()
                miAviso.Dispose()
                cosas.abreProDia(Me)
                If frmContainer.ProActID = 0 Then Exit Sub
            End If
            miDataGridLinea = CType(dtModels.DefaultView(dgModels.CurrentRow.Index).Row, DataRow)
            ' This check uses the grid's current row, while the saved code and text come from Lin.
            ' menu_ItemClicked passes that same row.
            If Not codeRefresh(miDataGridLinea, _nwCode) Then Exit Sub
            ' The line is locked before editing. The Finally releases it with whatever linProyecto
            ' holds at that point, and a failed lock reports message "930" instead.
            If modLineas.lockLinea(frmContainer.ProActID, linProyecto) Then
                Try
                Dim Des As String
                Des = Lin.Item("CODIGO")
                Dim txtDescrip As String
                txtDescrip = Lin.Item("TEXTO")
                Dim pcio As Double
                ' The stored price is offered only when an existing line (linProyecto not 0) is
                ' edited; a new line starts at 0.
                pcio = IIf(linProyecto <> 0, precio, 0I)
                Using miFLinea As New frmProyectoLinea(Pos1, Pos2, Des, txtDescrip, Observa, Unidades, pcio, False, "IBQ", Lin)
                miFLinea.ShowDialog()
                If miFLinea.estado Then
                    'Compruebo que no esté abierta
                    'Si está abierta coger el ID y avisar
                    If linProyecto <> 0 Then
                        ' If an existing line is being edited, a Yes answer releases its lock and
                        ' zeroes linProyecto before FichaLin is called.
                        Using miAviso As New frmAvisoNw(SacaError("5211", textosTB) & "?", "", 3, 1, Nothing)
                            miAviso.ShowDialog()
                            If miAviso.DialogResult = DialogResult.Yes Then
                                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                                linProyecto = 0
                            End If
                        End Using
                    End If

                    ' The row itself is serialised with varios.filaXML and stored with the line
                    ' together with the dialog's fields and commercial XML.
                    modLineas.FichaLin(linProyecto, frmContainer.ProActID, miFLinea.txtPos1.Text, miFLinea.txtPos2.Text,
                       miFLinea.txtArticulo.Text, miFLinea.txtDescripcion.Text, miFLinea.txtUnidades.Text,
                       miFLinea.txtPrecio.Text, "IB-Q", miFLinea.txtObservaciones.Text, "",
                        varios.filaXML(Lin), "", miFLinea.comercialXML)
                    modLineas.setLinea(linProyecto)
                    cosas.revisaLP(Me, llamado)
                End If
                End Using
                Finally
                modLineas.unlockLinea(frmContainer.ProActID, linProyecto)
                End Try
            Else
                msgError(SacaError("930", textosTB))
            End If

        Catch ex As clsError
            ' Errors are not shown here but passed up. A non-clsError is wrapped in the shared
            ' objError so callers only catch one type.
            Throw ex
        Catch ex As Exception
            objError.Excepcion = ex
            Throw objError
        End Try
    End Sub
    ''' <summary>
    ''' Each click creates and shows a new non-modal comfort window; earlier instances are not
    ''' reused.
    ''' </summary>
    Private Sub reLanza()
        Try
            Dim frmComfort As Form = New frmComfort
            frmComfort.Show()
            frmComfort.Focus()
        Catch ex As clsError
            msgError(ex)
        Catch ex As Exception
            objError.MsgAnexo = "Configurador"
            objError.Excepcion = ex
            msgError(objError)
        End Try
    End Sub
End Class
